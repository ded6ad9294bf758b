Imports RENRITRO.ControlLibrary.Windows.ColCombo

Public Class ColComboTests

    <Fact>
    Public Sub ItemsSortByFirstColumnIgnoringCase()
        ' Array.Sort orders the items through their IComparable, so the order checked comes from
        ' the first text alone, compared without case. The extra "x" column plays no part in it.
        Dim items() As ColComboBoxItem = {New ColComboBoxItem("pear"), New ColComboBoxItem("Apple", "x"), New ColComboBoxItem("banana")}
        Array.Sort(items)
        Assert.Equal({"Apple", "banana", "pear"}, items.Select(Function(i) i.Text))
        Assert.Equal(0, CType(New ColComboBoxItem("apple"), IComparable).CompareTo(New ColComboBoxItem("APPLE")))
        ' An item compares greater than Nothing, so a null would sort first. Comparing with a
        ' plain string throws InvalidCastException instead of giving a result.
        Assert.Equal(1, CType(items(0), IComparable).CompareTo(Nothing))
        Assert.Throws(Of InvalidCastException)(Function() CType(items(0), IComparable).CompareTo("Apple"))
    End Sub

    ''' <summary>
    ''' Probe only opens the protected OnDrawItem, so a test can paint an item onto a Graphics of
    ''' its own.
    ''' </summary>
    Private Class Probe
        Inherits ColCombo
        Public Sub Draw(ByVal e As DrawItemEventArgs)
            OnDrawItem(e)
        End Sub
    End Class

    <Fact>
    Public Sub DropDownDrawsItemColumnsInItsColoursWithGridLines()
        ' Two 60-pixel columns in the 120 by 20 rectangle put the column border at x = 60. Pixel
        ' 58 lies in the first column's margin and must show the yellow back colour. Row 19 is the
        ' bottom edge, where the horizontal grid line is drawn.
        Dim combo As New Probe With {.ColumnNum = 2, .ColumnWidth = "60;60", .DropDownBackColor = Color.Yellow, .DropDownForeColor = Color.Black,
                                     .GridLineColor = Color.Red, .GridLineVertical = True, .GridLineHorizontal = True}
        combo.Items.Add(New ColComboBoxItem("WWW", "MMM", "never"))
        Using bmp As New Bitmap(120, 20), g As Graphics = Graphics.FromImage(bmp)
            combo.Draw(New DrawItemEventArgs(g, combo.Font, New Rectangle(0, 0, 120, 20), 0, DrawItemState.None))
            ' dark looks for any pixel darker than 0.3 in rows 2 to 16 between x0 and x1, which
            ' means black text. Hits in both ranges show each column drew its text; the third
            ' value has no column to go into.
            Dim dark = Function(x0 As Integer, x1 As Integer) Enumerable.Range(x0, x1 - x0).Any(Function(x) Enumerable.Range(2, 15).Any(Function(y) bmp.GetPixel(x, y).GetBrightness() < 0.3))
            Assert.Equal(Color.Yellow.ToArgb(), bmp.GetPixel(58, 5).ToArgb())
            Assert.True(dark(0, 55))
            Assert.True(dark(62, 119))
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(60, 5).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(30, 19).ToArgb())
        End Using
    End Sub
End Class
