' Stores four column strings, shows the first as the item's text, and orders items
' case-insensitively by that first column.
Option Strict On
Option Explicit On 

Public Class ColComboBoxItem
    Inherits ListViewItem
    Implements IComparable

    Public Col1 As String
    Public Col2 As String
    Public Col3 As String
    Public Col4 As String

    Public Sub New(ByVal C1 As String, Optional ByVal C2 As String = "", Optional ByVal C3 As String = "", Optional ByVal C4 As String = "")
        Col1 = C1
        Col2 = C2
        Col3 = C3
        Col4 = C4
        Text = C1
    End Sub

    ''' <summary>
    ''' Callable through IComparable; Nothing sorts before this item, and an argument that is not a
    ''' ColComboBoxItem makes CType throw.
    ''' </summary>
    Private Function CompareSort(ByVal obj As Object) As Integer Implements IComparable.CompareTo

        If obj Is Nothing Then
            Return 1
        End If

        Dim other As ColComboBoxItem = CType(obj, ColComboBoxItem)

        ' With vbTextCompare, "abc" against "ABC" returns 0.
        Return StrComp(Col1, other.Col1, vbTextCompare)

    End Function
End Class
