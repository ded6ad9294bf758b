<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistration
    Inherits VisitorManagementSystem.BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistration))
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblFirstName = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.grptempadd = New System.Windows.Forms.GroupBox
        Me.cmbCategory = New System.Windows.Forms.ComboBox
        Me.dtpDateOfBirth = New System.Windows.Forms.DateTimePicker
        Me.lbldob = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtnoofvisitors = New System.Windows.Forms.TextBox
        Me.lblNoOfVisitors = New System.Windows.Forms.Label
        Me.lblQualification = New System.Windows.Forms.Label
        Me.txtVisitorCompany = New System.Windows.Forms.TextBox
        Me.lblIdenMark = New System.Windows.Forms.Label
        Me.txtEmailId = New System.Windows.Forms.TextBox
        Me.lblMobile = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.lblEmailId = New System.Windows.Forms.Label
        Me.txtLandLineNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbCardNumber = New System.Windows.Forms.ComboBox
        Me.cmbPurpose = New System.Windows.Forms.ComboBox
        Me.DGEmp = New System.Windows.Forms.DataGridView
        Me.txtSpecifyPurpose = New System.Windows.Forms.TextBox
        Me.lblSpecification = New System.Windows.Forms.Label
        Me.cmbFloor = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtEmpCode = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblCard = New System.Windows.Forms.Label
        Me.txtEmpName = New System.Windows.Forms.TextBox
        Me.cmbDepartment = New System.Windows.Forms.ComboBox
        Me.cmbCompany = New System.Windows.Forms.ComboBox
        Me.DGAPP = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PicStream = New System.Windows.Forms.PictureBox
        Me.BtnCapture = New System.Windows.Forms.Button
        Me.picCapture = New System.Windows.Forms.PictureBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnChkApp = New System.Windows.Forms.Button
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.cmbVisitorName = New RENRITRO.ControlLibrary.Windows.ColCombo.ColCombo
        Me.lstDevices = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblSecNo = New System.Windows.Forms.Label
        Me.lblEmpNo = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.DtpTo = New System.Windows.Forms.DateTimePicker
        Me.cmdDial = New System.Windows.Forms.Button
        Me.DtpFrom = New System.Windows.Forms.DateTimePicker
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblSecretary = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblCellNo = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.DGVisitor = New System.Windows.Forms.DataGridView
        Me.lblBlacklist = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.rdFemale = New System.Windows.Forms.RadioButton
        Me.txtBelongings = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.rdMale = New System.Windows.Forms.RadioButton
        Me.txtRemark2 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtRemark1 = New System.Windows.Forms.TextBox
        Me.txtLaptop = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnVisitClose = New System.Windows.Forms.Button
        Me.btnMaterialdet = New System.Windows.Forms.Button
        Me.btnPeriodBase = New System.Windows.Forms.Button
        Me.grptempadd.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGEmp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGAPP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PicStream, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCapture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DGVisitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblUserName
        '
        Me.lblUserName.Size = New System.Drawing.Size(0, 13)
        Me.lblUserName.Text = ""
        '
        'lblLoggedIn
        '
        Me.lblLoggedIn.Size = New System.Drawing.Size(59, 13)
        Me.lblLoggedIn.Text = "8/23/2008"
        '
        'lblLocationD
        '
        Me.lblLocationD.Size = New System.Drawing.Size(56, 13)
        Me.lblLocationD.Text = "RENRITRO Tech"
        '
        'lblFirstName
        '
        Me.lblFirstName.AutoSize = True
        Me.lblFirstName.BackColor = System.Drawing.Color.Transparent
        Me.lblFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirstName.Location = New System.Drawing.Point(7, 28)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(53, 16)
        Me.lblFirstName.TabIndex = 5
        Me.lblFirstName.Text = "Name *"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(448, 112)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 24)
        Me.Label19.TabIndex = 60
        Me.Label19.Text = "Visit Details"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(827, 672)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(84, 29)
        Me.btnSave.TabIndex = 502
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(917, 672)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 29)
        Me.btnCancel.TabIndex = 503
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(7, 51)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 16)
        Me.Label29.TabIndex = 33
        Me.Label29.Text = "Address"
        '
        'txtAddress
        '
        Me.txtAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(141, 49)
        Me.txtAddress.MaxLength = 49
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(339, 22)
        Me.txtAddress.TabIndex = 302
        '
        'grptempadd
        '
        Me.grptempadd.BackColor = System.Drawing.Color.Transparent
        Me.grptempadd.Controls.Add(Me.cmbCategory)
        Me.grptempadd.Controls.Add(Me.dtpDateOfBirth)
        Me.grptempadd.Controls.Add(Me.lbldob)
        Me.grptempadd.Controls.Add(Me.Label12)
        Me.grptempadd.Controls.Add(Me.txtnoofvisitors)
        Me.grptempadd.Controls.Add(Me.lblNoOfVisitors)
        Me.grptempadd.Controls.Add(Me.txtAddress)
        Me.grptempadd.Controls.Add(Me.Label29)
        Me.grptempadd.Controls.Add(Me.lblQualification)
        Me.grptempadd.Controls.Add(Me.txtVisitorCompany)
        Me.grptempadd.Controls.Add(Me.lblIdenMark)
        Me.grptempadd.Controls.Add(Me.txtEmailId)
        Me.grptempadd.Controls.Add(Me.lblMobile)
        Me.grptempadd.Controls.Add(Me.txtMobile)
        Me.grptempadd.Controls.Add(Me.lblEmailId)
        Me.grptempadd.Controls.Add(Me.txtLandLineNo)
        Me.grptempadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grptempadd.Location = New System.Drawing.Point(38, 469)
        Me.grptempadd.Name = "grptempadd"
        Me.grptempadd.Size = New System.Drawing.Size(492, 230)
        Me.grptempadd.TabIndex = 12
        Me.grptempadd.TabStop = False
        Me.grptempadd.Text = "Visitor Address"
        '
        'cmbCategory
        '
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.FormattingEnabled = True
        Me.cmbCategory.Items.AddRange(New Object() {"VISITOR", "VIP", "VENDOR"})
        Me.cmbCategory.Location = New System.Drawing.Point(141, 166)
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(138, 24)
        Me.cmbCategory.TabIndex = 306
        '
        'dtpDateOfBirth
        '
        Me.dtpDateOfBirth.CustomFormat = ""
        Me.dtpDateOfBirth.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDateOfBirth.Location = New System.Drawing.Point(390, 167)
        Me.dtpDateOfBirth.Name = "dtpDateOfBirth"
        Me.dtpDateOfBirth.Size = New System.Drawing.Size(90, 22)
        Me.dtpDateOfBirth.TabIndex = 307
        Me.dtpDateOfBirth.Value = New Date(1980, 1, 2, 0, 0, 0, 0)
        Me.dtpDateOfBirth.Visible = False
        '
        'lbldob
        '
        Me.lbldob.AutoSize = True
        Me.lbldob.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldob.Location = New System.Drawing.Point(293, 171)
        Me.lbldob.Name = "lbldob"
        Me.lbldob.Size = New System.Drawing.Size(93, 16)
        Me.lbldob.TabIndex = 308
        Me.lbldob.Text = "Date Of Birth  *"
        Me.lbldob.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 171)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 16)
        Me.Label12.TabIndex = 90
        Me.Label12.Text = "Category  *"
        '
        'txtnoofvisitors
        '
        Me.txtnoofvisitors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtnoofvisitors.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnoofvisitors.Location = New System.Drawing.Point(141, 198)
        Me.txtnoofvisitors.MaxLength = 3
        Me.txtnoofvisitors.Name = "txtnoofvisitors"
        Me.txtnoofvisitors.Size = New System.Drawing.Size(263, 22)
        Me.txtnoofvisitors.TabIndex = 308
        Me.txtnoofvisitors.Visible = False
        '
        'lblNoOfVisitors
        '
        Me.lblNoOfVisitors.AutoSize = True
        Me.lblNoOfVisitors.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfVisitors.Location = New System.Drawing.Point(7, 197)
        Me.lblNoOfVisitors.Name = "lblNoOfVisitors"
        Me.lblNoOfVisitors.Size = New System.Drawing.Size(89, 16)
        Me.lblNoOfVisitors.TabIndex = 92
        Me.lblNoOfVisitors.Text = "No Of Visitors"
        Me.lblNoOfVisitors.Visible = False
        '
        'lblQualification
        '
        Me.lblQualification.AutoSize = True
        Me.lblQualification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualification.Location = New System.Drawing.Point(7, 21)
        Me.lblQualification.Name = "lblQualification"
        Me.lblQualification.Size = New System.Drawing.Size(77, 16)
        Me.lblQualification.TabIndex = 67
        Me.lblQualification.Text = "Company  *"
        '
        'txtVisitorCompany
        '
        Me.txtVisitorCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVisitorCompany.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtVisitorCompany.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVisitorCompany.Location = New System.Drawing.Point(141, 20)
        Me.txtVisitorCompany.MaxLength = 49
        Me.txtVisitorCompany.Name = "txtVisitorCompany"
        Me.txtVisitorCompany.Size = New System.Drawing.Size(339, 22)
        Me.txtVisitorCompany.TabIndex = 301
        '
        'lblIdenMark
        '
        Me.lblIdenMark.AutoSize = True
        Me.lblIdenMark.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdenMark.Location = New System.Drawing.Point(6, 141)
        Me.lblIdenMark.Name = "lblIdenMark"
        Me.lblIdenMark.Size = New System.Drawing.Size(104, 16)
        Me.lblIdenMark.TabIndex = 68
        Me.lblIdenMark.Text = "Contact Number"
        '
        'txtEmailId
        '
        Me.txtEmailId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmailId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailId.Location = New System.Drawing.Point(141, 107)
        Me.txtEmailId.MaxLength = 99
        Me.txtEmailId.Name = "txtEmailId"
        Me.txtEmailId.Size = New System.Drawing.Size(339, 22)
        Me.txtEmailId.TabIndex = 304
        '
        'lblMobile
        '
        Me.lblMobile.AutoSize = True
        Me.lblMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMobile.Location = New System.Drawing.Point(7, 81)
        Me.lblMobile.Name = "lblMobile"
        Me.lblMobile.Size = New System.Drawing.Size(49, 16)
        Me.lblMobile.TabIndex = 70
        Me.lblMobile.Text = "Mobile"
        '
        'txtMobile
        '
        Me.txtMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMobile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobile.Location = New System.Drawing.Point(141, 78)
        Me.txtMobile.MaxLength = 15
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(339, 22)
        Me.txtMobile.TabIndex = 303
        '
        'lblEmailId
        '
        Me.lblEmailId.AutoSize = True
        Me.lblEmailId.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailId.Location = New System.Drawing.Point(7, 111)
        Me.lblEmailId.Name = "lblEmailId"
        Me.lblEmailId.Size = New System.Drawing.Size(59, 16)
        Me.lblEmailId.TabIndex = 71
        Me.lblEmailId.Text = "Email Id "
        '
        'txtLandLineNo
        '
        Me.txtLandLineNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLandLineNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLandLineNo.Location = New System.Drawing.Point(141, 136)
        Me.txtLandLineNo.MaxLength = 15
        Me.txtLandLineNo.Name = "txtLandLineNo"
        Me.txtLandLineNo.Size = New System.Drawing.Size(339, 22)
        Me.txtLandLineNo.TabIndex = 305
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 16)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Employee Code"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Name *"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 16)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "Purpose Of Visit  *"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbCardNumber)
        Me.GroupBox1.Controls.Add(Me.cmbPurpose)
        Me.GroupBox1.Controls.Add(Me.DGEmp)
        Me.GroupBox1.Controls.Add(Me.txtSpecifyPurpose)
        Me.GroupBox1.Controls.Add(Me.lblSpecification)
        Me.GroupBox1.Controls.Add(Me.cmbFloor)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtEmpCode)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblCard)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtEmpName)
        Me.GroupBox1.Controls.Add(Me.cmbDepartment)
        Me.GroupBox1.Controls.Add(Me.cmbCompany)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(38, 205)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(492, 263)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Person To Visit"
        '
        'cmbCardNumber
        '
        Me.cmbCardNumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCardNumber.FormattingEnabled = True
        Me.cmbCardNumber.Location = New System.Drawing.Point(142, 223)
        Me.cmbCardNumber.Name = "cmbCardNumber"
        Me.cmbCardNumber.Size = New System.Drawing.Size(267, 24)
        Me.cmbCardNumber.TabIndex = 241
        Me.cmbCardNumber.Visible = False
        '
        'cmbPurpose
        '
        Me.cmbPurpose.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPurpose.FormattingEnabled = True
        Me.cmbPurpose.Items.AddRange(New Object() {"OFFICIAL", "PERSONAL", "OTHER"})
        Me.cmbPurpose.Location = New System.Drawing.Point(143, 164)
        Me.cmbPurpose.Name = "cmbPurpose"
        Me.cmbPurpose.Size = New System.Drawing.Size(267, 24)
        Me.cmbPurpose.TabIndex = 240
        '
        'DGEmp
        '
        Me.DGEmp.AllowUserToAddRows = False
        Me.DGEmp.AllowUserToDeleteRows = False
        Me.DGEmp.AllowUserToResizeColumns = False
        Me.DGEmp.AllowUserToResizeRows = False
        Me.DGEmp.BackgroundColor = System.Drawing.Color.White
        Me.DGEmp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGEmp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGEmp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGEmp.Location = New System.Drawing.Point(141, 41)
        Me.DGEmp.Margin = New System.Windows.Forms.Padding(4)
        Me.DGEmp.MultiSelect = False
        Me.DGEmp.Name = "DGEmp"
        Me.DGEmp.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGEmp.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.DGEmp.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DGEmp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGEmp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGEmp.Size = New System.Drawing.Size(636, 88)
        Me.DGEmp.TabIndex = 202
        Me.DGEmp.Visible = False
        '
        'txtSpecifyPurpose
        '
        Me.txtSpecifyPurpose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSpecifyPurpose.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSpecifyPurpose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpecifyPurpose.Location = New System.Drawing.Point(143, 195)
        Me.txtSpecifyPurpose.MaxLength = 49
        Me.txtSpecifyPurpose.Name = "txtSpecifyPurpose"
        Me.txtSpecifyPurpose.Size = New System.Drawing.Size(265, 22)
        Me.txtSpecifyPurpose.TabIndex = 230
        Me.txtSpecifyPurpose.Visible = False
        '
        'lblSpecification
        '
        Me.lblSpecification.AutoSize = True
        Me.lblSpecification.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecification.Location = New System.Drawing.Point(7, 195)
        Me.lblSpecification.Name = "lblSpecification"
        Me.lblSpecification.Size = New System.Drawing.Size(85, 16)
        Me.lblSpecification.TabIndex = 86
        Me.lblSpecification.Text = "Specificatoin"
        Me.lblSpecification.Visible = False
        '
        'cmbFloor
        '
        Me.cmbFloor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFloor.FormattingEnabled = True
        Me.cmbFloor.Items.AddRange(New Object() {"Ground", "First", "Second", "Third", "Fourth", "Fifth"})
        Me.cmbFloor.Location = New System.Drawing.Point(143, 135)
        Me.cmbFloor.Name = "cmbFloor"
        Me.cmbFloor.Size = New System.Drawing.Size(267, 24)
        Me.cmbFloor.TabIndex = 204
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 79)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 16)
        Me.Label13.TabIndex = 81
        Me.Label13.Text = "Company *"
        '
        'txtEmpCode
        '
        Me.txtEmpCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmpCode.Enabled = False
        Me.txtEmpCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpCode.Location = New System.Drawing.Point(143, 45)
        Me.txtEmpCode.MaxLength = 30
        Me.txtEmpCode.Name = "txtEmpCode"
        Me.txtEmpCode.Size = New System.Drawing.Size(266, 22)
        Me.txtEmpCode.TabIndex = 205
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 16)
        Me.Label11.TabIndex = 79
        Me.Label11.Text = "Floor  *"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 16)
        Me.Label10.TabIndex = 77
        Me.Label10.Text = "Department  *"
        '
        'lblCard
        '
        Me.lblCard.AutoSize = True
        Me.lblCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCard.Location = New System.Drawing.Point(6, 222)
        Me.lblCard.Name = "lblCard"
        Me.lblCard.Size = New System.Drawing.Size(99, 16)
        Me.lblCard.TabIndex = 75
        Me.lblCard.Text = "Card Number  *"
        Me.lblCard.Visible = False
        '
        'txtEmpName
        '
        Me.txtEmpName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmpName.Location = New System.Drawing.Point(143, 17)
        Me.txtEmpName.MaxLength = 49
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.Size = New System.Drawing.Size(265, 22)
        Me.txtEmpName.TabIndex = 201
        '
        'cmbDepartment
        '
        Me.cmbDepartment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartment.FormattingEnabled = True
        Me.cmbDepartment.Items.AddRange(New Object() {"IT", "HR", "PRODUCTION", "PURCHASE", "WAREHOUSE"})
        Me.cmbDepartment.Location = New System.Drawing.Point(143, 105)
        Me.cmbDepartment.Name = "cmbDepartment"
        Me.cmbDepartment.Size = New System.Drawing.Size(267, 24)
        Me.cmbDepartment.TabIndex = 203
        '
        'cmbCompany
        '
        Me.cmbCompany.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCompany.FormattingEnabled = True
        Me.cmbCompany.Items.AddRange(New Object() {"RENRITRO", "TCS", "SYMPHONY", "AIR", "RIL"})
        Me.cmbCompany.Location = New System.Drawing.Point(144, 75)
        Me.cmbCompany.Name = "cmbCompany"
        Me.cmbCompany.Size = New System.Drawing.Size(267, 24)
        Me.cmbCompany.TabIndex = 202
        '
        'DGAPP
        '
        Me.DGAPP.AllowUserToAddRows = False
        Me.DGAPP.AllowUserToDeleteRows = False
        Me.DGAPP.AllowUserToResizeColumns = False
        Me.DGAPP.AllowUserToResizeRows = False
        Me.DGAPP.BackgroundColor = System.Drawing.Color.White
        Me.DGAPP.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGAPP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGAPP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGAPP.Location = New System.Drawing.Point(179, 188)
        Me.DGAPP.Margin = New System.Windows.Forms.Padding(4)
        Me.DGAPP.MultiSelect = False
        Me.DGAPP.Name = "DGAPP"
        Me.DGAPP.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGAPP.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.DGAPP.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DGAPP.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGAPP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGAPP.Size = New System.Drawing.Size(562, 88)
        Me.DGAPP.TabIndex = 3
        Me.DGAPP.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PicStream)
        Me.GroupBox2.Controls.Add(Me.BtnCapture)
        Me.GroupBox2.Controls.Add(Me.picCapture)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox2.Location = New System.Drawing.Point(569, 139)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(413, 166)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Visitor Photo"
        '
        'PicStream
        '
        Me.PicStream.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicStream.Location = New System.Drawing.Point(28, 23)
        Me.PicStream.Name = "PicStream"
        Me.PicStream.Size = New System.Drawing.Size(160, 135)
        Me.PicStream.TabIndex = 75
        Me.PicStream.TabStop = False
        '
        'BtnCapture
        '
        Me.BtnCapture.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnCapture.Location = New System.Drawing.Point(359, 23)
        Me.BtnCapture.Name = "BtnCapture"
        Me.BtnCapture.Size = New System.Drawing.Size(21, 135)
        Me.BtnCapture.TabIndex = 501
        Me.BtnCapture.Text = "Capture"
        Me.BtnCapture.UseVisualStyleBackColor = True
        '
        'picCapture
        '
        Me.picCapture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCapture.Location = New System.Drawing.Point(194, 23)
        Me.picCapture.Name = "picCapture"
        Me.picCapture.Size = New System.Drawing.Size(163, 135)
        Me.picCapture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCapture.TabIndex = 81
        Me.picCapture.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btnChkApp)
        Me.GroupBox4.Controls.Add(Me.txtFirstName)
        Me.GroupBox4.Controls.Add(Me.lblFirstName)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox4.Location = New System.Drawing.Point(38, 139)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(492, 63)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Visitor"
        '
        'btnChkApp
        '
        Me.btnChkApp.Location = New System.Drawing.Point(405, 24)
        Me.btnChkApp.Name = "btnChkApp"
        Me.btnChkApp.Size = New System.Drawing.Size(33, 23)
        Me.btnChkApp.TabIndex = 800
        Me.btnChkApp.TabStop = False
        Me.btnChkApp.Text = "CA"
        Me.btnChkApp.UseVisualStyleBackColor = True
        Me.btnChkApp.Visible = False
        '
        'txtFirstName
        '
        Me.txtFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirstName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFirstName.Location = New System.Drawing.Point(142, 27)
        Me.txtFirstName.MaxLength = 49
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(307, 22)
        Me.txtFirstName.TabIndex = 1
        '
        'cmbVisitorName
        '
        Me.cmbVisitorName.BorderStyle = RENRITRO.ControlLibrary.Windows.ColCombo.ColCombo.TipiBordi.Dentro
        Me.cmbVisitorName.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cmbVisitorName.ColumnName = Nothing
        Me.cmbVisitorName.ColumnNum = CType(1, Short)
        Me.cmbVisitorName.ColumnWidth = "121"
        Me.cmbVisitorName.DisplayMember = "Text"
        Me.cmbVisitorName.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbVisitorName.DropDownBackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.cmbVisitorName.DropDownForeColor = System.Drawing.Color.Black
        Me.cmbVisitorName.DropDownStyle = RENRITRO.ControlLibrary.Windows.ColCombo.ColCombo.CustomDropDownStyle.DropDownList
        Me.cmbVisitorName.DropDownWidth = 141
        Me.cmbVisitorName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVisitorName.GridLineColor = System.Drawing.Color.LightGray
        Me.cmbVisitorName.GridLineHorizontal = False
        Me.cmbVisitorName.GridLineVertical = False
        Me.cmbVisitorName.ItemHeight = 17
        Me.cmbVisitorName.LoadingType = RENRITRO.ControlLibrary.Windows.ColCombo.ColCombo.CaricamentoCombo.Dinamico
        Me.cmbVisitorName.Location = New System.Drawing.Point(227, 772)
        Me.cmbVisitorName.ManagingFastMouseMoving = True
        Me.cmbVisitorName.ManagingFastMouseMovingInterval = 30
        Me.cmbVisitorName.Name = "cmbVisitorName"
        Me.cmbVisitorName.Size = New System.Drawing.Size(196, 23)
        Me.cmbVisitorName.TabIndex = 84
        Me.cmbVisitorName.TableName = Nothing
        Me.cmbVisitorName.Visible = False
        '
        'lstDevices
        '
        Me.lstDevices.Location = New System.Drawing.Point(35, 778)
        Me.lstDevices.Name = "lstDevices"
        Me.lstDevices.Size = New System.Drawing.Size(196, 4)
        Me.lstDevices.TabIndex = 83
        Me.lstDevices.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 16)
        Me.Label3.TabIndex = 88
        Me.Label3.Text = "Floor"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 16)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = "Employee Extn"
        '
        'lblSecNo
        '
        Me.lblSecNo.AutoSize = True
        Me.lblSecNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblSecNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblSecNo.Location = New System.Drawing.Point(210, 58)
        Me.lblSecNo.Name = "lblSecNo"
        Me.lblSecNo.Size = New System.Drawing.Size(0, 20)
        Me.lblSecNo.TabIndex = 90
        '
        'lblEmpNo
        '
        Me.lblEmpNo.AutoSize = True
        Me.lblEmpNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblEmpNo.Location = New System.Drawing.Point(210, 30)
        Me.lblEmpNo.Name = "lblEmpNo"
        Me.lblEmpNo.Size = New System.Drawing.Size(0, 20)
        Me.lblEmpNo.TabIndex = 89
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DtpTo)
        Me.GroupBox5.Controls.Add(Me.cmdDial)
        Me.GroupBox5.Controls.Add(Me.DtpFrom)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.lblSecretary)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.lblCellNo)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.lblSecNo)
        Me.GroupBox5.Controls.Add(Me.lblEmpNo)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox5.Location = New System.Drawing.Point(569, 474)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(413, 195)
        Me.GroupBox5.TabIndex = 91
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Contact Info"
        '
        'DtpTo
        '
        Me.DtpTo.CustomFormat = ""
        Me.DtpTo.Location = New System.Drawing.Point(175, 169)
        Me.DtpTo.Name = "DtpTo"
        Me.DtpTo.Size = New System.Drawing.Size(227, 22)
        Me.DtpTo.TabIndex = 568
        Me.DtpTo.Value = New Date(2009, 1, 2, 0, 0, 0, 0)
        Me.DtpTo.Visible = False
        '
        'cmdDial
        '
        Me.cmdDial.BackgroundImage = CType(resources.GetObject("cmdDial.BackgroundImage"), System.Drawing.Image)
        Me.cmdDial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdDial.Location = New System.Drawing.Point(354, 86)
        Me.cmdDial.Name = "cmdDial"
        Me.cmdDial.Size = New System.Drawing.Size(48, 24)
        Me.cmdDial.TabIndex = 900
        Me.cmdDial.Visible = False
        '
        'DtpFrom
        '
        Me.DtpFrom.CustomFormat = ""
        Me.DtpFrom.Location = New System.Drawing.Point(175, 137)
        Me.DtpFrom.Name = "DtpFrom"
        Me.DtpFrom.Size = New System.Drawing.Size(227, 22)
        Me.DtpFrom.TabIndex = 567
        Me.DtpFrom.Value = New Date(2009, 1, 2, 0, 0, 0, 0)
        Me.DtpFrom.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 169)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 16)
        Me.Label16.TabIndex = 566
        Me.Label16.Text = "Valid Upto"
        Me.Label16.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 142)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 16)
        Me.Label18.TabIndex = 565
        Me.Label18.Text = "Valid From"
        Me.Label18.Visible = False
        '
        'lblSecretary
        '
        Me.lblSecretary.AutoSize = True
        Me.lblSecretary.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblSecretary.ForeColor = System.Drawing.Color.Maroon
        Me.lblSecretary.Location = New System.Drawing.Point(210, 114)
        Me.lblSecretary.Name = "lblSecretary"
        Me.lblSecretary.Size = New System.Drawing.Size(0, 20)
        Me.lblSecretary.TabIndex = 96
        Me.lblSecretary.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(7, 113)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(94, 16)
        Me.Label17.TabIndex = 95
        Me.Label17.Text = "Secretary Extn"
        Me.Label17.Visible = False
        '
        'lblCellNo
        '
        Me.lblCellNo.AutoSize = True
        Me.lblCellNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblCellNo.ForeColor = System.Drawing.Color.Maroon
        Me.lblCellNo.Location = New System.Drawing.Point(210, 86)
        Me.lblCellNo.Name = "lblCellNo"
        Me.lblCellNo.Size = New System.Drawing.Size(0, 20)
        Me.lblCellNo.TabIndex = 93
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 85)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(114, 16)
        Me.Label15.TabIndex = 92
        Me.Label15.Text = "Employee Mobile"
        '
        'DGVisitor
        '
        Me.DGVisitor.AllowUserToAddRows = False
        Me.DGVisitor.AllowUserToDeleteRows = False
        Me.DGVisitor.AllowUserToResizeColumns = False
        Me.DGVisitor.AllowUserToResizeRows = False
        Me.DGVisitor.BackgroundColor = System.Drawing.Color.White
        Me.DGVisitor.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVisitor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGVisitor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVisitor.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGVisitor.Location = New System.Drawing.Point(444, 165)
        Me.DGVisitor.Margin = New System.Windows.Forms.Padding(4)
        Me.DGVisitor.MultiSelect = False
        Me.DGVisitor.Name = "DGVisitor"
        Me.DGVisitor.ReadOnly = True
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Bisque
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVisitor.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.DGVisitor.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.DGVisitor.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGVisitor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVisitor.Size = New System.Drawing.Size(492, 359)
        Me.DGVisitor.StandardTab = True
        Me.DGVisitor.TabIndex = 3
        Me.DGVisitor.Visible = False
        '
        'lblBlacklist
        '
        Me.lblBlacklist.AutoSize = True
        Me.lblBlacklist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlacklist.ForeColor = System.Drawing.Color.Red
        Me.lblBlacklist.Location = New System.Drawing.Point(41, 112)
        Me.lblBlacklist.Name = "lblBlacklist"
        Me.lblBlacklist.Size = New System.Drawing.Size(0, 16)
        Me.lblBlacklist.TabIndex = 560
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.rdFemale)
        Me.GroupBox3.Controls.Add(Me.txtBelongings)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.rdMale)
        Me.GroupBox3.Controls.Add(Me.txtRemark2)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtRemark1)
        Me.GroupBox3.Controls.Add(Me.txtLaptop)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.GroupBox3.Location = New System.Drawing.Point(569, 306)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(413, 167)
        Me.GroupBox3.TabIndex = 89
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Other Details"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Belongings"
        '
        'rdFemale
        '
        Me.rdFemale.AutoSize = True
        Me.rdFemale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdFemale.Location = New System.Drawing.Point(183, 76)
        Me.rdFemale.Name = "rdFemale"
        Me.rdFemale.Size = New System.Drawing.Size(72, 20)
        Me.rdFemale.TabIndex = 404
        Me.rdFemale.TabStop = True
        Me.rdFemale.Text = "FeMale"
        Me.rdFemale.UseVisualStyleBackColor = True
        '
        'txtBelongings
        '
        Me.txtBelongings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBelongings.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBelongings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBelongings.Location = New System.Drawing.Point(121, 45)
        Me.txtBelongings.MaxLength = 99
        Me.txtBelongings.Name = "txtBelongings"
        Me.txtBelongings.Size = New System.Drawing.Size(267, 22)
        Me.txtBelongings.TabIndex = 402
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 16)
        Me.Label7.TabIndex = 70
        Me.Label7.Text = "Remark 2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 16)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "Remark 1"
        '
        'rdMale
        '
        Me.rdMale.AutoSize = True
        Me.rdMale.Checked = True
        Me.rdMale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdMale.Location = New System.Drawing.Point(121, 76)
        Me.rdMale.Name = "rdMale"
        Me.rdMale.Size = New System.Drawing.Size(56, 20)
        Me.rdMale.TabIndex = 403
        Me.rdMale.TabStop = True
        Me.rdMale.Text = "Male"
        Me.rdMale.UseVisualStyleBackColor = True
        '
        'txtRemark2
        '
        Me.txtRemark2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemark2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRemark2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark2.Location = New System.Drawing.Point(121, 138)
        Me.txtRemark2.MaxLength = 49
        Me.txtRemark2.Name = "txtRemark2"
        Me.txtRemark2.Size = New System.Drawing.Size(267, 22)
        Me.txtRemark2.TabIndex = 406
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 16)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Gender"
        '
        'txtRemark1
        '
        Me.txtRemark1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemark1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRemark1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark1.Location = New System.Drawing.Point(121, 105)
        Me.txtRemark1.MaxLength = 49
        Me.txtRemark1.Name = "txtRemark1"
        Me.txtRemark1.Size = New System.Drawing.Size(267, 22)
        Me.txtRemark1.TabIndex = 405
        '
        'txtLaptop
        '
        Me.txtLaptop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLaptop.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLaptop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLaptop.Location = New System.Drawing.Point(121, 15)
        Me.txtLaptop.MaxLength = 49
        Me.txtLaptop.Name = "txtLaptop"
        Me.txtLaptop.Size = New System.Drawing.Size(267, 22)
        Me.txtLaptop.TabIndex = 401
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 16)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "Laptop"
        '
        'btnVisitClose
        '
        Me.btnVisitClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnVisitClose.Enabled = False
        Me.btnVisitClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisitClose.Location = New System.Drawing.Point(721, 673)
        Me.btnVisitClose.Name = "btnVisitClose"
        Me.btnVisitClose.Size = New System.Drawing.Size(101, 29)
        Me.btnVisitClose.TabIndex = 561
        Me.btnVisitClose.Text = "Visit Close"
        Me.btnVisitClose.UseVisualStyleBackColor = False
        '
        'btnMaterialdet
        '
        Me.btnMaterialdet.BackColor = System.Drawing.SystemColors.Control
        Me.btnMaterialdet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMaterialdet.Location = New System.Drawing.Point(645, 673)
        Me.btnMaterialdet.Name = "btnMaterialdet"
        Me.btnMaterialdet.Size = New System.Drawing.Size(72, 28)
        Me.btnMaterialdet.TabIndex = 561
        Me.btnMaterialdet.Text = "Material"
        Me.btnMaterialdet.UseVisualStyleBackColor = False
        '
        'btnPeriodBase
        '
        Me.btnPeriodBase.BackColor = System.Drawing.SystemColors.Control
        Me.btnPeriodBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPeriodBase.Location = New System.Drawing.Point(528, 673)
        Me.btnPeriodBase.Name = "btnPeriodBase"
        Me.btnPeriodBase.Size = New System.Drawing.Size(111, 28)
        Me.btnPeriodBase.TabIndex = 562
        Me.btnPeriodBase.Text = "Period Base"
        Me.btnPeriodBase.UseVisualStyleBackColor = False
        Me.btnPeriodBase.Visible = False
        '
        'frmRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.btnPeriodBase)
        Me.Controls.Add(Me.btnMaterialdet)
        Me.Controls.Add(Me.DGAPP)
        Me.Controls.Add(Me.btnVisitClose)
        Me.Controls.Add(Me.DGVisitor)
        Me.Controls.Add(Me.lblBlacklist)
        Me.Controls.Add(Me.cmbVisitorName)
        Me.Controls.Add(Me.lstDevices)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.grptempadd)
        Me.Controls.Add(Me.GroupBox3)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Name = "frmRegistration"
        Me.Text = ""
        Me.Controls.SetChildIndex(Me.GroupBox3, 0)
        Me.Controls.SetChildIndex(Me.grptempadd, 0)
        Me.Controls.SetChildIndex(Me.btnSave, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.Label19, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.Controls.SetChildIndex(Me.GroupBox4, 0)
        Me.Controls.SetChildIndex(Me.GroupBox5, 0)
        Me.Controls.SetChildIndex(Me.lstDevices, 0)
        Me.Controls.SetChildIndex(Me.cmbVisitorName, 0)
        Me.Controls.SetChildIndex(Me.lblBlacklist, 0)
        Me.Controls.SetChildIndex(Me.DGVisitor, 0)
        Me.Controls.SetChildIndex(Me.btnVisitClose, 0)
        Me.Controls.SetChildIndex(Me.DGAPP, 0)
        Me.Controls.SetChildIndex(Me.btnMaterialdet, 0)
        Me.Controls.SetChildIndex(Me.btnPeriodBase, 0)
        Me.grptempadd.ResumeLayout(False)
        Me.grptempadd.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGEmp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGAPP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PicStream, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCapture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.DGVisitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
