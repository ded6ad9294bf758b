' Holds part of a registration form that inherits BaseForm. It declares the form's controls as
' WithEvents fields, covering visitor details, the host employee, a card number, floor,
' department, purpose, a visit date range, three data grids and two picture boxes. It also exposes
' two properties that let other code store and read material details and a matching flag on the
' form. The properties only read and write their backing fields, so what they hold depends on the
' order in which callers set them.
Imports RENRITRO.Notification
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Drawing.Bitmap
Imports System.Windows.Forms.DataGridView
Imports RENRITRO.Win.DataConnection
Imports System.Data.SqlClient
Imports VisitorManagementSystem.clsbalRegistration

Partial Public Class frmRegistration
    Inherits BaseForm

    ''' <summary>
    ''' Friend lets any code in the same assembly reach these controls. WithEvents lets Handles
    ''' clauses attach to them, and those handlers move to a new instance whenever a field is
    ''' reassigned.
    ''' </summary>
    Friend WithEvents lblFirstName As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents grptempadd As System.Windows.Forms.GroupBox
    Friend WithEvents lblQualification As System.Windows.Forms.Label
    Friend WithEvents txtVisitorCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailId As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents lblMobile As System.Windows.Forms.Label
    Friend WithEvents txtLandLineNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmailId As System.Windows.Forms.TextBox
    Friend WithEvents lblIdenMark As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PicStream As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCard As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents picCapture As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCapture As System.Windows.Forms.Button
    Friend WithEvents lstDevices As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Unlike the other drop-downs, which are standard ComboBox controls, the visitor name picker
    ''' is a ColCombo from the RENRITRO control library, so code written for a plain ComboBox may
    ''' not apply to it unchanged.
    ''' </summary>
    Friend WithEvents cmbVisitorName As RENRITRO.ControlLibrary.Windows.ColCombo.ColCombo
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtEmpCode As System.Windows.Forms.TextBox
    Friend WithEvents cmbFloor As System.Windows.Forms.ComboBox
    Friend WithEvents txtSpecifyPurpose As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecification As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblSecNo As System.Windows.Forms.Label
    Friend WithEvents lblEmpNo As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtnoofvisitors As System.Windows.Forms.TextBox
    Friend WithEvents lblNoOfVisitors As System.Windows.Forms.Label
    Friend WithEvents txtEmpName As System.Windows.Forms.TextBox
    Friend WithEvents lblCellNo As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' DGVisitor, DGEmp and DGAPP are three separate grids, so each one keeps its own data and
    ''' selection.
    ''' </summary>
    Friend WithEvents DGVisitor As System.Windows.Forms.DataGridView
    Friend WithEvents DGEmp As System.Windows.Forms.DataGridView
    Friend WithEvents lblSecretary As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblBlacklist As System.Windows.Forms.Label
    ''' <summary>
    ''' DtpTo and DtpFrom are independent pickers, and nothing in this file ties one value to the
    ''' other.
    ''' </summary>
    Friend WithEvents DtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' rdFemale and rdMale are separate RadioButton fields, so code that reads the chosen option
    ''' has to check both.
    ''' </summary>
    Friend WithEvents rdFemale As System.Windows.Forms.RadioButton
    Friend WithEvents txtBelongings As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rdMale As System.Windows.Forms.RadioButton
    Friend WithEvents txtRemark2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRemark1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLaptop As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnVisitClose As System.Windows.Forms.Button
    Friend WithEvents DGAPP As System.Windows.Forms.DataGridView
    Friend WithEvents btnChkApp As System.Windows.Forms.Button
    Friend WithEvents btnMaterialdet As System.Windows.Forms.Button
    Friend WithEvents cmdDial As System.Windows.Forms.Button
    Friend WithEvents btnPeriodBase As System.Windows.Forms.Button
    Friend WithEvents dtpDateOfBirth As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbldob As System.Windows.Forms.Label
    Friend WithEvents cmbDepartment As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCompany As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCardNumber As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPurpose As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Unlike the Friend controls above, this notifier is Private, so only code inside
    ''' frmRegistration can use it or handle its events.
    ''' </summary>
    Private WithEvents taskbarNotifier As TaskBarNotifier

#Region "Properties"
    ''' <summary>
    ''' The getter returns the stored DataTable reference and the setter stores whatever it is
    ''' given, including Nothing, with no copy or check. The caller and the form therefore share one
    ''' table, and a row added through either reference is seen by the other.
    ''' </summary>
    Public Property MaterialDetails() As DataTable
        Get
            Return _dtMaterialDetails
        End Get
        Set(ByVal value As DataTable)
            _dtMaterialDetails = value
        End Set
    End Property

    ''' <summary>
    ''' This flag is stored separately from MaterialDetails, so setting one never updates the other.
    ''' For example, a caller that assigns a table with rows but leaves this flag False still gets
    ''' False back until it sets the flag itself.
    ''' </summary>
    Public Property IsMaterialExist() As Boolean
        Get
            Return _blnIsMaterialExist
        End Get
        Set(ByVal value As Boolean)
            _blnIsMaterialExist = value
        End Set
    End Property
#End Region

End Class
