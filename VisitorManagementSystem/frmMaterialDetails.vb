''' <summary>
''' Edits a list of material lines (purchase order, DC invoice, material, unit of measure, quantity)
''' in the grid dgv, checks each cell as it is edited, and hands the result as a DataTable to the
''' open frmRegistration form. On load the UOM combo column is bound to the units not marked
''' deleted, and if the caller set IsMaterialExist with a MaterialDetails table, SetFormValues
''' refills the grid from it. Save runs GetFormValues, which checks every line for blanks and copies
''' the lines into a table built by CreateDataTable, then passes the table and flag back. The flag
''' _blnIsMaterialExist is shared state: it decides whether CreateDataTable builds a new table and
''' whether the unit editor takes its value from the stored table.
''' </summary>
Public Class frmMaterialDetails

    Private objCommon As New clsCommonLib
    Dim strSQL As String = ""
    Dim objDS As DataSet
    Dim blnValidateForm As Boolean = True
    ''' <summary>
    ''' Set True whenever a cell check in dgv_CellValidating fails, and cleared again in
    ''' dgv_CellValidated.
    ''' </summary>
    Dim CellError As Boolean = False
    Dim OKtoClose As Boolean = False
    ''' <summary>
    ''' Result of the blank check in GetFormValues; btnSave_Click passes data back only while it is
    ''' True.
    ''' </summary>
    Dim blnValidateDs As Boolean = True
    Private _strSrNo As String
    ''' <summary>
    ''' True means _dtMaterialDetails holds lines: it makes Load refill the grid, makes the unit
    ''' editor read the stored unit, and stops CreateDataTable from replacing the table.
    ''' </summary>
    Dim _blnIsMaterialExist As Boolean = False
    ''' <summary>
    ''' Six String columns (ItemSrNo, PurchaseOrder, DCInvoice, Material, UOM, Quantity), one row
    ''' per grid line.
    ''' </summary>
    Private _dtMaterialDetails As DataTable = Nothing
    Dim objCmb As DataGridViewComboBoxColumn

    Public Property SrNo() As String
        Get
            Return _strSrNo
        End Get
        Set(ByVal value As String)
            _strSrNo = value
        End Set
    End Property

    ''' <summary>
    ''' The caller sets this True together with MaterialDetails before the form loads, so the grid
    ''' is refilled with the earlier lines.
    ''' </summary>
    Public Property IsMaterialExist() As Boolean
        Get
            Return _blnIsMaterialExist
        End Get
        Set(ByVal value As Boolean)
            _blnIsMaterialExist = value
        End Set
    End Property

    Public Property MaterialDetails() As DataTable
        Get
            Return _dtMaterialDetails
        End Get
        Set(ByVal value As DataTable)
            _dtMaterialDetails = value
        End Set
    End Property

    Private Sub frmMaterialDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = System.Drawing.Color.FromArgb(231, 243, 252)
        ' Only units with DELETED='N' are offered in the combo list.
        strSQL = "Select UOMID, DESCRIPTION FROM UOM WHERE DELETED='N' "
        objDS = objCon.DataAdapter(CommandType.Text, strSQL, "UOM")
        objCmb = CType(dgv.Columns("UOM"), DataGridViewComboBoxColumn)

        With objCmb
            .DisplayMember = "DESCRIPTION"
            .ValueMember = "UOMID"
            ' The combo shows DESCRIPTION but its value is UOMID, which is what GetFormValues
            ' stores.
            .DataSource = objDS.Tables(0).DefaultView
            .HeaderText = "UOM"
        End With
        ' The form's BindingContext is made before any edit: the UOM editor asks for it, and under
        ' Mono the grid rebinds when it first appears, which ends that edit. The rebind also makes
        ' the new-row placeholder anew with the bound unit list.
        Me.BindingContext = New BindingContext
        If _blnIsMaterialExist = True Then
            SetFormValues()
        End If
        dgv.Focus()
        dgv.CurrentCell = dgv(0, 0)
    End Sub

    ''' <summary>
    ''' If any line has a blank field, GetFormValues leaves blnValidateDs False and the form stays
    ''' open for correction.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call GetFormValues()

        If blnValidateDs = False Then
            Exit Sub
        End If

        ' The form named frmRegistration gets the table and the flag, which GetFormValues has set
        ' True, so it can reopen this form with the same lines.
        CType(Application.OpenForms("frmRegistration"), frmRegistration).MaterialDetails = _dtMaterialDetails

        CType(Application.OpenForms("frmRegistration"), frmRegistration).IsMaterialExist = _blnIsMaterialExist

        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking the Delete column removes the current row after a Yes answer; the new-row
    ''' placeholder is never removed.
    ''' </summary>
    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
        If dgv.NewRowIndex = dgv.CurrentRow.Index Then
            Exit Sub
        End If

        If dgv.Columns(e.ColumnIndex).Name <> "Delete" Then
            Exit Sub
        End If

        Dim blnSelected As Boolean
        blnSelected = (MsgBox("Do you want to Delete Item", MsgBoxStyle.YesNo, "Delete Item?") = MsgBoxResult.Yes)
        If blnSelected = True Then
            dgv.Rows.RemoveAt(dgv.CurrentRow.Index)
        End If

    End Sub

    ''' <summary>
    ''' Clears the row message that a failed cell check set, once editing of a cell ends.
    ''' </summary>
    Private Sub dgv_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellEndEdit
        dgv.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' This event is raised only when validation was not cancelled, so the flag falls back to False
    ''' after a passing check.
    ''' </summary>
    Private Sub dgv_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellValidated
        CellError = False
    End Sub

    ''' <summary>
    ''' Rules per column: PurchaseOrder and DCInvoice must be 1 to 20 characters, Material 1 to 50,
    ''' Quantity numeric and not zero, UOM not empty. Setting e.Cancel keeps the user in the cell
    ''' until the value passes.
    ''' </summary>
    Private Sub dgv_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgv.CellValidating
        ' An empty cell of the new-row placeholder is not checked, so moving through it or leaving
        ' the grid does not lock the user in its cell.
        If dgv.NewRowIndex = e.RowIndex AndAlso String.IsNullOrEmpty(CStr(e.FormattedValue)) Then Exit Sub
        If dgv.Columns(e.ColumnIndex).Name = "PurchaseOrder" Then
            If (Not e.FormattedValue Is Nothing) AndAlso _
              (String.IsNullOrEmpty(e.FormattedValue.ToString())) Then

                MsgBox("Purchase Order must not be empty")
                dgv.Rows(e.RowIndex).ErrorText = "Purchase Order must not be empty"
                e.Cancel = True
                CellError = True
            ElseIf e.FormattedValue.ToString().Length > 20 Then
                MsgBox("Purchase Order length should not be greater than 20")
                dgv.Rows(e.RowIndex).ErrorText = "Purchase Order length should not be greater than 20"
                e.Cancel = True
                CellError = True
            End If
        End If

        If dgv.Columns(e.ColumnIndex).Name = "DCInvoice" Then
            If (Not e.FormattedValue Is Nothing) AndAlso _
              (String.IsNullOrEmpty(e.FormattedValue.ToString())) Then

                MsgBox("DCInvoice must not be empty")
                dgv.Rows(e.RowIndex).ErrorText = "DCInvoice must not be empty"
                e.Cancel = True
                CellError = True
            ElseIf e.FormattedValue.ToString().Length > 20 Then
                MsgBox("DCInvoice length should not be greater than 20")
                dgv.Rows(e.RowIndex).ErrorText = "DCInvoice length should not be greater than 20"
                e.Cancel = True
                CellError = True

            End If
        End If
        If dgv.Columns(e.ColumnIndex).Name = "Material" Then
            ' Material is not checked on the placeholder row, so moving through it does not lock
            ' the user in the cell.
            If dgv.NewRowIndex <> dgv.CurrentRow.Index Then
                If (Not e.FormattedValue Is Nothing) AndAlso _
                    (String.IsNullOrEmpty(e.FormattedValue.ToString())) Then

                    MsgBox("Material Description must not be empty")
                    dgv.Rows(e.RowIndex).ErrorText = "Material Description must not be empty"
                    e.Cancel = True
                    CellError = True
                ElseIf e.FormattedValue.ToString().Length > 50 Then
                    MsgBox("Material Description length should not be greater than 50")
                    dgv.Rows(e.RowIndex).ErrorText = "Material Description must not be empty"
                    e.Cancel = True
                    CellError = True
                End If

            End If
        End If

        If dgv.Columns(e.ColumnIndex).Name = "Quantity" Then
            Try
                ' For example "0.0" is numeric but CDbl gives 0, so it is rejected, while "-2"
                ' passes both tests.
                If Not IsNumeric(e.FormattedValue) Then
                    MsgBox("Quantity must be Decimal")
                    dgv.Rows(e.RowIndex).ErrorText = "Quantity must be Decimal"
                    e.Cancel = True
                    CellError = True
                    Exit Sub
                ElseIf CDbl(e.FormattedValue) = 0 Then
                    MsgBox("Quantity must not be zero")
                    dgv.Rows(e.RowIndex).ErrorText = "Quantity must not be zero"
                    e.Cancel = True
                    CellError = True
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        End If

        If dgv.Columns(e.ColumnIndex).Name = "UOM" Then
            If (Not e.FormattedValue Is Nothing) AndAlso _
              (String.IsNullOrEmpty(e.FormattedValue.ToString())) Then

                MsgBox("Unit of Measure must not be empty")
                dgv.Rows(e.RowIndex).ErrorText = "Unit of Measure must not be empty"
                e.Cancel = True
                CellError = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Column index 3 is the UOM combo column; SetFormValues fills columns 0, 1, 2 and 4 and leaves
    ''' 3 to this handler.
    ''' </summary>
    Private Sub dgv_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgv.EditingControlShowing
        If dgv.CurrentCell.ColumnIndex = 3 Then
            Dim cbo As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
            ' Clearing the selection first means an old choice in the shared editing control does
            ' not carry over to this cell.
            cbo.SelectedIndex = -1
            ' A unit already chosen stays selected; a row without one starts on unit 1.
            If IsNothing(dgv.CurrentCell.Value) Then cbo.SelectedValue = 1 Else cbo.SelectedIndex = cbo.FindStringExact(dgv.CurrentCell.FormattedValue)
        End If
        ' While the grid is being refilled, this overrides the choice above with the UOMID stored
        ' in the table row at the same position, converted to Decimal for SelectedValue.
        If dgv.CurrentCell.ColumnIndex = 3 And _blnIsMaterialExist = True Then
            Dim cbo As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
            cbo.SelectedIndex = -1
            cbo.SelectedValue = CType(_dtMaterialDetails.Rows(dgv.CurrentRow.Index).Item("UOM").ToString(), Decimal)
        End If

    End Sub

    Private Sub dgv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Enter
        ' The new-row placeholder exists only while the grid has focus, so leaving it (for example
        ' to click Save) removes the empty line.
        dgv.AllowUserToAddRows = True
    End Sub
    Private Sub dgv_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Leave
        dgv.AllowUserToAddRows = False
    End Sub
    ''' <summary>
    ''' When a row is entered, the placeholder gets the purchase order and DC invoice of the row
    ''' just above it, so a new line starts with the same order and invoice. With real rows 0 and 1,
    ''' the placeholder is row 2 and takes row 1's values; NewRowIndex 0 (no row above) and -1 (no
    ''' placeholder) are skipped.
    ''' </summary>
    Private Sub dgv_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.RowEnter
        If dgv.Rows.Count > 1 Then
            If dgv.NewRowIndex <> 0 And dgv.NewRowIndex <> -1 Then
                dgv.Rows(dgv.NewRowIndex).Cells("PurchaseOrder").Value = dgv.Rows(dgv.NewRowIndex - 1).Cells("PurchaseOrder").Value
                dgv.Rows(dgv.NewRowIndex).Cells("DCInvoice").Value = dgv.Rows(dgv.NewRowIndex - 1).Cells("DCInvoice").Value
            End If
        End If

    End Sub
    ''' <summary>
    ''' Works in two passes over the rows: first a blank check that stops at the first blank field
    ''' in the order PurchaseOrder, DCInvoice, Material, UOM, Quantity, then a copy of each line
    ''' into _dtMaterialDetails.
    ''' </summary>
    Private Sub GetFormValues()

        Dim objdr As DataRow
        Dim objdgvr As DataGridViewRow
        Dim objDE As IEnumerator
        Try
            strPurchaseOrder = ""
            strDCInvoice = ""
            strMaterial = ""
            strUOM = ""
            dblQuantity = 0
            ' A new table is made only while _blnIsMaterialExist is False; otherwise the rows
            ' below are added to the table already held.
            CreateDataTable()

            blnValidateDs = True
            ' Check For Blank PurchaseOrder, DCInvoice, Material, UOM and Quantity Fields

            objDE = CType(dgv.Rows, IEnumerable).GetEnumerator()
            While (objDE.MoveNext)

                objdgvr = CType(objDE.Current, DataGridViewRow)
                ' The placeholder row is skipped in both passes, since it is not a real line.
                If (Not objdgvr.IsNewRow) Then
                    If objdgvr.Cells("PurchaseOrder").FormattedValue.Equals(String.Empty) Then
                        MsgBox("Purchase Order Number Can not be blank")
                        blnValidateDs = False
                        Exit Sub
                    ElseIf objdgvr.Cells("DCInvoice").FormattedValue.Equals(String.Empty) Then
                        MsgBox("DCInvoice Can not be blank")
                        blnValidateDs = False
                        Exit Sub
                    ElseIf objdgvr.Cells("Material").FormattedValue.Equals(String.Empty) Then
                        MsgBox("Material Can not be blank")
                        blnValidateDs = False
                        Exit Sub
                    ElseIf objdgvr.Cells("UOM").FormattedValue.Equals(String.Empty) Then
                        MsgBox("UOM Can not be blank")
                        blnValidateDs = False
                        Exit Sub
                    ElseIf objdgvr.Cells("Quantity").FormattedValue.Equals(String.Empty) Then
                        MsgBox("Quantity Can not be blank")
                        blnValidateDs = False
                        Exit Sub
                    End If
                End If
            End While

            strPurchaseOrder = ""
            strDCInvoice = ""
            strMaterial = ""
            strUOM = ""
            dblQuantity = 0

            For Each objdgvr In dgv.Rows
                If (Not objdgvr.IsNewRow) Then
                    If Not objdgvr.Cells("PurchaseOrder").Value = Nothing Then
                        strPurchaseOrder = objdgvr.Cells("PurchaseOrder").Value.ToString()
                    End If
                    ' A row is copied only when a purchase order text is held at this point.
                    If Not strPurchaseOrder.Equals(String.Empty) Then
                        objdr = MaterialDetails.NewRow()
                        ' ItemSrNo is the 1-based grid position, e.g. the third grid row (index 2)
                        ' gets "3"; SetFormValues subtracts 1 to find the row again.
                        objdr.Item("ItemSrNo") = objdgvr.Index + 1
                        objdr.Item("PurchaseOrder") = objdgvr.Cells("PurchaseOrder").Value.ToString()

                        If objdgvr.Cells("PurchaseOrder").Value.Equals(String.Empty) Then
                            MsgBox("Purchase Order Number Can not be blank")
                            ' Jumping to the label ends the copying, keeps the rows already added,
                            ' and still sets the flag below.
                            GoTo SkipMaterialDetails
                        End If

                        objdr.Item("DCInvoice") = objdgvr.Cells("DCInvoice").Value.ToString()

                        If objdgvr.Cells("DCInvoice").Value.Equals(String.Empty) Then
                            MsgBox("DCInvoice Number Can not be blank")
                            GoTo SkipMaterialDetails
                        End If

                        objdr.Item("Material") = objdgvr.Cells("Material").Value.ToString()

                        ' This is the UOMID (the combo's ValueMember) of the unit the cell shows,
                        ' not the description, which is all that the cell holds under Mono. It is
                        ' stored as text because CreateDataTable makes every column a String.
                        For Each objUOM As DataRow In objDS.Tables(0).Rows
                            ' If no unit description matches the cell, the UOM field of the row is
                            ' left unset.
                            If objUOM("DESCRIPTION").Equals(objdgvr.Cells("UOM").FormattedValue) Then objdr.Item("UOM") = objUOM("UOMID")
                        Next

                        objdr.Item("Quantity") = objdgvr.Cells("Quantity").Value.ToString()

                        _dtMaterialDetails.Rows.Add(objdr)
                    End If
                End If

            Next
SkipMaterialDetails:
            ' Marks that a table now exists, for the caller and for CreateDataTable on a later
            ' call.
            _blnIsMaterialExist = True


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Scratch values for GetFormValues; strPurchaseOrder decides whether a grid row is copied.
    ''' </summary>
    Dim strPurchaseOrder As String
    Dim strDCInvoice As String
    Dim strMaterial As String
    Dim strUOM As String
    Dim dblQuantity As Double
    ''' <summary>
    ''' Rebuilds the grid from _dtMaterialDetails when the flag is True, then clears the flag so the
    ''' next save builds a new table.
    ''' </summary>
    Public Sub SetFormValues()
        Try
            If _blnIsMaterialExist = True Then
                dgv.Rows.Clear()

                ' The unit list is fetched and bound again here, so the combo is ready before the
                ' stored units are selected below.
                strSQL = "Select UOMID, DESCRIPTION FROM UOM WHERE DELETED='N'"
                objDS = objCon.DataAdapter(CommandType.Text, strSQL, "UOM")
                objCmb = CType(dgv.Columns("UOM"), DataGridViewComboBoxColumn)

                With objCmb

                    .DisplayMember = "DESCRIPTION"
                    .ValueMember = "UOMID"
                    .DataSource = objDS.Tables(0).DefaultView
                    .HeaderText = "UOM"

                End With

                For Each objdr As DataRow In _dtMaterialDetails.Rows
                    With objdr
                        Dim objrow As New DataGridViewRow
                        ' CreateCells gives the row one cell per grid column, so the indexes 0 to
                        ' 4 match the grid's columns.
                        objrow.CreateCells(dgv)

                        objrow.Cells(0).Value = .Item("PurchaseOrder").ToString()
                        objrow.Cells(1).Value = .Item("DCInvoice").ToString()
                        objrow.Cells(2).Value = .Item("Material").ToString()
                        objrow.Cells(4).Value = .Item("Quantity").ToString()
                        dgv.Rows.Add(objrow)

                        ' Entering and ending an edit on column 3 raises
                        ' dgv_EditingControlShowing, which, because the flag is still True,
                        ' selects the stored UOMID; ending the edit commits that unit to the cell.
                        objrow = dgv.Rows(CInt(.Item("ItemSrNo").ToString()) - 1)
                        dgv.CurrentCell = dgv(3, objrow.Index)
                        dgv.BeginEdit(True)
                        dgv.EndEdit()
                    End With
                Next objdr

                dgv.ReadOnly = False
                dgv.AllowUserToAddRows = True
                ' After this, the unit editor no longer reads from the stored table and new rows
                ' start on the default unit.
                _blnIsMaterialExist = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an empty table with the six String columns that GetFormValues fills; it does nothing
    ''' while _blnIsMaterialExist is True.
    ''' </summary>
    Private Sub CreateDataTable()
        If _blnIsMaterialExist = False Then
            _dtMaterialDetails = New DataTable("Material")
            _dtMaterialDetails.Rows.Clear()

            Try
                Dim Column As DataColumn

                Dim Column1 As New DataColumn("ItemSrNo")
                Column1.DataType = Type.GetType("System.String")
                _dtMaterialDetails.Columns.Add(Column1)

                'Create Column2
                Dim Column2 As New DataColumn("PurchaseOrder")
                Column2.DataType = Type.GetType("System.String")
                _dtMaterialDetails.Columns.Add(Column2)

                Column = New DataColumn("DCInvoice")
                Column.DataType = Type.GetType("System.String")
                _dtMaterialDetails.Columns.Add(Column)

                Column = New DataColumn("Material")
                Column.DataType = Type.GetType("System.String")
                _dtMaterialDetails.Columns.Add(Column)

                Dim Column5 As New DataColumn("UOM")
                Column5.DataType = Type.GetType("System.String")
                _dtMaterialDetails.Columns.Add(Column5)

                Column = New DataColumn("Quantity")
                Column.DataType = Type.GetType("System.String")
                _dtMaterialDetails.Columns.Add(Column)

            Catch ex As Exception

            End Try
        End If
    End Sub

End Class
