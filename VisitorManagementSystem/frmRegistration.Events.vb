' Handles the visitor registration form's events. On load it shows the contract-period,
' visitor-count and photo-capture controls according to global settings. Typing three or more
' characters in the visitor or employee name box fills a lookup grid. Picking a row by click or
' keyboard loads that visitor's last visit, an appointment or the employee's details. Each grid's
' KeyDown and KeyUp store the current row index, which its KeyPress then reads, so keyboard
' selection depends on those handlers having run first. Ctrl+A sets a flag that sends the visitor
' name lookup to appointments instead.
Imports System.Data.SqlClient
Imports RENRITRO.Windows.DataConnection
Imports RENRITRO.Windows.Controls.Common
Imports RENRITRO.ControlLibrary

Partial Public Class frmRegistration
    Inherits VisitorManagementSystem.BaseForm

    Dim objCommon As New clsCommonLib
    Public ForContractEmp As Boolean
    'Variables used for capturing image
    Private iDevice As Integer

    Private strLocationCode As String
    Dim VisitorRecordSelect As Integer 'Used to store Visitor record 
    Dim EmpRecordSelect As Integer 'Used to store Employee record 


    Dim iAppSelectedRow As Integer
    Dim blnForAppointment As Boolean
    ''' <summary>
    ''' Maps each upper-case column name to a header text and a Y or N flag, joined by a pipe.
    ''' </summary>
    Private htblEmpApp As Hashtable
    'Hashtable to contain columns in visitor data grid

    Private Sub FillEmpAppHash()
        ' A new table on each call keeps Hashtable.Add from throwing on keys that are already
        ' present.
        htblEmpApp = New Hashtable
        htblEmpApp.Add("EMPLOYEEID", "EmpId|N")
        htblEmpApp.Add("EMPCOMPANYID", "Emp Company|N")
        htblEmpApp.Add("VISITORCOMPANY", "Company|Y")
        htblEmpApp.Add("VISITORNAME", "Visitor|Y")
        htblEmpApp.Add("VISITORMOBILENUMBER", "Mobile|Y")
        htblEmpApp.Add("VISITOREMAIL", "Email|N")
        htblEmpApp.Add("EMPLOYEENAME", "Emp Name|Y")
        htblEmpApp.Add("DEPARTMENTID", "Dept|N")
        htblEmpApp.Add("FLOOR", "Floor|N")
        htblEmpApp.Add("APPID", "APPID|N")
        htblEmpApp.Add("VISITORID", "VISITORID|N")
        htblEmpApp.Add("DEPTNAME", "Emp Dept|Y")


    End Sub
    Private Sub frmRegistration_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Modifiers must equal Control exactly, so Ctrl+Shift+A does not match. WinForms raises
        ' the form's KeyDown while a child control has focus only if KeyPreview is on.
        If (e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.A) Then ''If Ctrl + A is pressed
            blnForAppointment = True
        End If
    End Sub

    Private Sub frmRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This throws if cmbCategory has no items when the form loads.
        cmbCategory.SelectedIndex = 0
        Me.BackColor = System.Drawing.Color.FromArgb(231, 243, 252)
        pnlStrip.Visible = False

        ' Appends the configured name to the caption set in the designer.
        Me.Text = Me.Text + " " + p_strFormName

      

        FillEmpAppHash()
        'If Tapi is enabled show the Dial Button
        If p_IsTapiAllowed = "Y" Then
            cmdDial.Visible = True
        End If


        ' In period-based mode both date pickers start at the database server's date, not the
        ' local clock.
        If ForContractEmp = True Then
            Label18.Visible = True
            Label16.Visible = True
            DtpFrom.Value = objCommon.GetDatabaseDate
            DtpFrom.Visible = True
            DtpTo.Value = objCommon.GetDatabaseDate
            DtpTo.Visible = True
            lbldob.Visible = True
            dtpDateOfBirth.Visible = True
        End If
        
        If p_blnAskNoOfVisitors = True Then
            txtnoofvisitors.Visible = True
            lblNoOfVisitors.Visible = True
        End If
        'If Photo ID is required...
        strLocationCode = g_LocationId
        ' With capture devices, the first one is selected and its index goes to iDevice. With
        ' none, a placeholder item is added and capture is disabled, but the preview window is
        ' still opened.
        If p_blnPhotoIDRequired = True Then
            LoadDeviceList()
            If lstDevices.Items.Count > 0 Then
                BtnCapture.Enabled = True
                lstDevices.SelectedIndex = 0
                BtnCapture.Enabled = True
            Else
                lstDevices.Items.Add("No Capture Device")
                BtnCapture.Enabled = False
            End If


            PicStream.SizeMode = PictureBoxSizeMode.StretchImage
            iDevice = lstDevices.SelectedIndex

            OpenPreviewWindow()
        End If
       

    End Sub

   
    Private Sub FillCompany()
    End Sub
    Private Sub FillPurpose()
    End Sub
    Private Sub FillVisitorCategory()
    End Sub

#Region "Visitor Details Load"
    Private Sub txtFirstName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFirstName.KeyUp
        Try
            ' More than two characters triggers a search: "ab" hides the grids and "abc" searches
            ' for "ABC". Escape never searches. Any error is shown with the handler's name rather
            ' than raised.
            If txtFirstName.Text.Length > 2 And (Not e.KeyCode = Keys.Escape) Then
                If blnForAppointment = True Then
                    PopulateAppointment(txtFirstName.Text.ToUpper)
                Else
                    FillVisitorDetails(txtFirstName.Text.ToUpper)
                End If
            Else
                ' Both grids are hidden because either one may have been opened by the flag set
                ' with Ctrl+A.
                DGVisitor.Visible = False
                DGAPP.Visible = False
            End If

        Catch ex As Exception
            MsgBox("Function : txtFirstName_KeyUp " + ex.Message)

        End Try
    End Sub

    Private Sub txtFirstName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.LostFocus
        ' The grid stays visible when focus moves into it, so a row can still be picked.
        If Not DGVisitor.Focused Then
            DGVisitor.Visible = False
        End If
    End Sub

    Private Sub txtEmpName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmpName.KeyUp

        ' Uses the same three-character rule as the visitor name box.
        If txtEmpName.Text.Length > 2 And (Not e.KeyCode = Keys.Escape) Then
            FillEmployeeDetails(txtEmpName.Text.ToUpper)
        Else
            DGEmp.Visible = False
        End If

        ' Runs on every key, so a previously chosen employee is dropped as soon as the name is
        ' edited.
        txtEmpCode.Text = ""
        lblEmpNo.Text = ""
        lblCellNo.Text = ""
        lblSecNo.Text = ""
        lblSecretary.Text = ""
    End Sub

    Private Sub txtEmpName_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpName.LostFocus
        ' Focus moves to the grid so the arrow keys and Enter can choose an employee.
        DGEmp.Focus()
    End Sub

    Private Sub DGVisitor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVisitor.Click
        If DGVisitor.RowCount > 0 Then
            ' strVisitorId is set first so that setLastVisitDetails sees the chosen visitor.
            strVisitorId = DGVisitor.CurrentRow.Cells("Id").Value.ToString
            setLastVisitDetails()
            DGVisitor.Visible = False
            cmbPurpose.Focus()

        End If
    End Sub

    Private Sub DGVisitor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVisitor.KeyDown
        ' KeyDown runs before the grid acts on the key, so on Enter this keeps the row the user
        ' was on. KeyUp records the row after arrow moves.
        If DGVisitor.SelectedRows.Count > 0 Then
            VisitorRecordSelect = DGVisitor.CurrentRow.Index
        End If
    End Sub

    Private Sub DGVisitor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DGVisitor.KeyPress
        ' Enter picks the saved row; Escape and Tab only close the list.
        If Asc(e.KeyChar) = Keys.Enter Then
            DGVisitor.CurrentCell = DGVisitor.Rows(VisitorRecordSelect).Cells(1)
            DGVisitor.Visible = False
            strVisitorId = DGVisitor.CurrentRow.Cells("Id").Value.ToString
            setLastVisitDetails()
            cmbPurpose.Focus()
        ElseIf Asc(e.KeyChar) = Keys.Escape Then
            DGVisitor.Visible = False
        End If
        If Asc(e.KeyChar) = Keys.Tab Then
            DGVisitor.Visible = False
        End If

    End Sub
    Private Sub DGVisitor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVisitor.KeyUp
        If DGVisitor.SelectedRows.Count > 0 Then
            VisitorRecordSelect = DGVisitor.CurrentRow.Index
        End If
    End Sub

    Private Sub DGVisitor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVisitor.LostFocus
        DGVisitor.Visible = False
    End Sub

    Private Sub DGVisitor_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVisitor.CellFormatting
        ' A visitor without a photo keeps a null Photo cell, which is shown empty.
        If e.Value Is DBNull.Value Then
            e.Value = Nothing
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub DGEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGEmp.Click
        ' There is no row-count check here, unlike the keyboard handlers.
        setEmployeeDetails(DGEmp.CurrentRow.Cells("Emp Code").Value.ToString)

    End Sub

    Private Sub DGEmp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGEmp.KeyDown
        If DGEmp.RowCount > 0 Then
            EmpRecordSelect = DGEmp.CurrentRow.Index
        End If
    End Sub

    Private Sub DGEmp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DGEmp.KeyPress
        ' Any character key, not only Enter, selects the employee at the row stored by KeyDown or
        ' KeyUp.
        DGEmp.CurrentCell = DGEmp.Rows(EmpRecordSelect).Cells(1)


        setEmployeeDetails(DGEmp.CurrentRow.Cells("Emp Code").Value.ToString)


    End Sub

    Private Sub DGEmp_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGEmp.KeyUp
        If DGEmp.RowCount > 0 Then
            EmpRecordSelect = DGEmp.CurrentRow.Index
        End If
    End Sub
    Private Sub DGEmp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGEmp.LostFocus
        DGEmp.Visible = False
    End Sub
#End Region

    Private Sub DGAPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGAPP.Click
        ' Click and any key press both load the appointment and then move on to the purpose.
        setAppointmentDetails()
        cmbPurpose.Focus()
    End Sub

    Private Sub DGAPP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGAPP.KeyDown
        ' Stores the row index in iAppSelectedRow, which is the appointment grid's counterpart of
        ' VisitorRecordSelect.
        If DGAPP.RowCount > 0 Then
            iAppSelectedRow = DGAPP.CurrentRow.Index
        End If
    End Sub

    Private Sub DGAPP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DGAPP.KeyPress
        setAppointmentDetails()
        cmbPurpose.Focus()
    End Sub

    Private Sub DGAPP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGAPP.KeyUp
        If DGAPP.RowCount > 0 Then
            iAppSelectedRow = DGAPP.CurrentRow.Index
        End If
    End Sub

    Private Sub DGAPP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGAPP.LostFocus
        DGAPP.Visible = False
    End Sub
    Private Sub cmbEmpName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Calls the parameterless setEmployeeDetails overload, while the grid handlers pass the
        ' employee code.
        setEmployeeDetails()
    End Sub

    Private Sub cmbPurpose_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPurpose.SelectedIndexChanged
        ' OTHER asks for the purpose in words, saved as OTHERPURPOSEOFVISIT.
        txtSpecifyPurpose.Visible = (cmbPurpose.Text = "OTHER")
        ' The label follows the text box, so both appear only for OTHER.
        lblSpecification.Visible = txtSpecifyPurpose.Visible
    End Sub

    ''' <summary>
    ''' Registers a period-based visitor: a new registration with ForContractEmp set, as the menu's
    ''' Visit Details opens one with it cleared.
    ''' </summary>
    Private Sub btnPeriodBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPeriodBase.Click
        ' ShowDialog blocks until the new form closes. This form stays hidden until then, and the
        ' new form is disposed before this one reappears.
        Me.Hide()
        Dim f As New frmRegistration
        f.ForContractEmp = True
        f.ShowDialog()
        f.Dispose()
        f = Nothing
        Me.Show()
    End Sub

    Private Sub cmbCompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmbDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

   

    Private Sub cmbFloor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFloor.SelectedIndexChanged
        
    End Sub


End Class
