<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVisitorPass5
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisitorPass5))
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblVisitorNameH = New System.Windows.Forms.Label
        Me.lblVisitorNameV = New System.Windows.Forms.Label
        Me.lblCompanyNameH = New System.Windows.Forms.Label
        Me.lblCompanyNameV = New System.Windows.Forms.Label
        Me.lblCardNumberH = New System.Windows.Forms.Label
        Me.lblCardNumberV = New System.Windows.Forms.Label
        Me.pnlVisitorPass = New System.Windows.Forms.Panel
        Me.Label21 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label8 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label5 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label6 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label1 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label2 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label3 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label7 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label9 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label14 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label16 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.Label20 = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.lblHSrNO = New System.Windows.Forms.Label
        Me.lblSrNO = New System.Windows.Forms.Label
        Me.lblVisitorPass = New System.Windows.Forms.Label
        Me.pnlCon = New System.Windows.Forms.Panel
        Me.pctPhoto = New System.Windows.Forms.PictureBox
        Me.lblVisitorTypeV = New System.Windows.Forms.Label
        Me.lblNoOfVisitorsV = New System.Windows.Forms.Label
        Me.lblEmployeeH = New System.Windows.Forms.Label
        Me.lblInTimeV = New System.Windows.Forms.Label
        Me.lblDeptH = New System.Windows.Forms.Label
        Me.lblBelongingV = New System.Windows.Forms.Label
        Me.lblLaptopH = New System.Windows.Forms.Label
        Me.lblLaptopV = New System.Windows.Forms.Label
        Me.lblBelongingH = New System.Windows.Forms.Label
        Me.lblDeptV = New System.Windows.Forms.Label
        Me.lblInTimeH = New System.Windows.Forms.Label
        Me.lblEmployeeNameV = New System.Windows.Forms.Label
        Me.lblVisitorTypeH = New System.Windows.Forms.Label
        Me.lblNoOfVisitorsH = New System.Windows.Forms.Label
        Me.lblPassValidFor = New CustomControl.OrientAbleTextControls.OrientedTextLabel
        Me.pnlVisitorPass.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCon.SuspendLayout()
        CType(Me.pctPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(118, 459)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(53, 23)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(177, 459)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblVisitorNameH
        '
        Me.lblVisitorNameH.AutoSize = True
        Me.lblVisitorNameH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisitorNameH.Location = New System.Drawing.Point(4, 4)
        Me.lblVisitorNameH.Name = "lblVisitorNameH"
        Me.lblVisitorNameH.Size = New System.Drawing.Size(40, 14)
        Me.lblVisitorNameH.TabIndex = 3
        Me.lblVisitorNameH.Text = "Name :"
        '
        'lblVisitorNameV
        '
        Me.lblVisitorNameV.AutoSize = True
        Me.lblVisitorNameV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisitorNameV.Location = New System.Drawing.Point(88, 4)
        Me.lblVisitorNameV.Name = "lblVisitorNameV"
        Me.lblVisitorNameV.Size = New System.Drawing.Size(50, 14)
        Me.lblVisitorNameV.TabIndex = 4
        Me.lblVisitorNameV.Text = "VisName"
        '
        'lblCompanyNameH
        '
        Me.lblCompanyNameH.AutoSize = True
        Me.lblCompanyNameH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyNameH.Location = New System.Drawing.Point(4, 20)
        Me.lblCompanyNameH.Name = "lblCompanyNameH"
        Me.lblCompanyNameH.Size = New System.Drawing.Size(58, 14)
        Me.lblCompanyNameH.TabIndex = 5
        Me.lblCompanyNameH.Text = "Company :"
        '
        'lblCompanyNameV
        '
        Me.lblCompanyNameV.AutoSize = True
        Me.lblCompanyNameV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyNameV.Location = New System.Drawing.Point(88, 20)
        Me.lblCompanyNameV.Name = "lblCompanyNameV"
        Me.lblCompanyNameV.Size = New System.Drawing.Size(61, 14)
        Me.lblCompanyNameV.TabIndex = 6
        Me.lblCompanyNameV.Text = "CompName"
        '
        'lblCardNumberH
        '
        Me.lblCardNumberH.AutoSize = True
        Me.lblCardNumberH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardNumberH.Location = New System.Drawing.Point(4, 116)
        Me.lblCardNumberH.Name = "lblCardNumberH"
        Me.lblCardNumberH.Size = New System.Drawing.Size(77, 14)
        Me.lblCardNumberH.TabIndex = 7
        Me.lblCardNumberH.Text = "Access Card :"
        '
        'lblCardNumberV
        '
        Me.lblCardNumberV.AutoSize = True
        Me.lblCardNumberV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardNumberV.Location = New System.Drawing.Point(88, 116)
        Me.lblCardNumberV.Name = "lblCardNumberV"
        Me.lblCardNumberV.Size = New System.Drawing.Size(33, 14)
        Me.lblCardNumberV.TabIndex = 8
        Me.lblCardNumberV.Text = "Card "
        '
        'pnlVisitorPass
        '
        Me.pnlVisitorPass.BackColor = System.Drawing.SystemColors.Window
        Me.pnlVisitorPass.Controls.Add(Me.lblPassValidFor)
        Me.pnlVisitorPass.Controls.Add(Me.Label21)
        Me.pnlVisitorPass.Controls.Add(Me.Panel1)
        Me.pnlVisitorPass.Controls.Add(Me.picLogo)
        Me.pnlVisitorPass.Controls.Add(Me.lblHSrNO)
        Me.pnlVisitorPass.Controls.Add(Me.lblSrNO)
        Me.pnlVisitorPass.Controls.Add(Me.lblVisitorPass)
        Me.pnlVisitorPass.Controls.Add(Me.pnlCon)
        Me.pnlVisitorPass.Location = New System.Drawing.Point(2, 12)
        Me.pnlVisitorPass.Name = "pnlVisitorPass"
        Me.pnlVisitorPass.Size = New System.Drawing.Size(368, 441)
        Me.pnlVisitorPass.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(237, 407)
        Me.Label21.Name = "Label21"
        Me.Label21.RotationAngle = 180
        Me.Label21.Size = New System.Drawing.Size(121, 22)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Instructions"
        Me.Label21.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label21.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Location = New System.Drawing.Point(12, 252)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(346, 152)
        Me.Panel1.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(319, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.RotationAngle = 180
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "F :"
        Me.Label4.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label4.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(59, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.RotationAngle = 180
        Me.Label8.Size = New System.Drawing.Size(265, 24)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "This Pass should be handed over to the Security at the time of" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "leaving the" & _
            " premises."
        Me.Label8.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label8.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(319, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.RotationAngle = 180
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "E :"
        Me.Label5.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label5.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(63, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.RotationAngle = 180
        Me.Label6.Size = New System.Drawing.Size(256, 24)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Carrying Cameras, Shooting/Photography not allowed without" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "prior notice/" & _
            "permission."
        Me.Label6.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label6.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(319, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.RotationAngle = 180
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "A :"
        Me.Label1.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label1.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.RotationAngle = 180
        Me.Label2.Size = New System.Drawing.Size(295, 25)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Carrying of Drugs, Alcohol, Explosives, Lethal Weapons, Fire Crackers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and other in" & _
            "flammable materials are not allowed inside the premises."
        Me.Label2.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label2.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(319, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.RotationAngle = 180
        Me.Label3.Size = New System.Drawing.Size(17, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "B :"
        Me.Label3.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label3.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(318, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.RotationAngle = 180
        Me.Label7.Size = New System.Drawing.Size(18, 12)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "C :"
        Me.Label7.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label7.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(318, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.RotationAngle = 180
        Me.Label9.Size = New System.Drawing.Size(18, 12)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "D :"
        Me.Label9.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label9.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(143, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.RotationAngle = 180
        Me.Label14.Size = New System.Drawing.Size(180, 12)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Children not allowed inside the premises."
        Me.Label14.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label14.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(38, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.RotationAngle = 180
        Me.Label16.Size = New System.Drawing.Size(281, 27)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "You will be frisked and your baggages are checked/scanned by our" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Security Person" & _
            "nel as per the Company procedure."
        Me.Label16.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label16.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(18, 119)
        Me.Label20.Name = "Label20"
        Me.Label20.RotationAngle = 180
        Me.Label20.Size = New System.Drawing.Size(300, 32)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "This pass must always be displayed while in the premises and produced" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on demand" & _
            " for inspection."
        Me.Label20.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.Label20.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'picLogo
        '
        Me.picLogo.BackgroundImage = CType(resources.GetObject("picLogo.BackgroundImage"), System.Drawing.Image)
        Me.picLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picLogo.InitialImage = CType(resources.GetObject("picLogo.InitialImage"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(265, 4)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(89, 42)
        Me.picLogo.TabIndex = 14
        Me.picLogo.TabStop = False
        '
        'lblHSrNO
        '
        Me.lblHSrNO.AutoSize = True
        Me.lblHSrNO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHSrNO.Location = New System.Drawing.Point(11, 33)
        Me.lblHSrNO.Name = "lblHSrNO"
        Me.lblHSrNO.Size = New System.Drawing.Size(41, 15)
        Me.lblHSrNO.TabIndex = 3
        Me.lblHSrNO.Text = "SrNo :"
        '
        'lblSrNO
        '
        Me.lblSrNO.AutoSize = True
        Me.lblSrNO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSrNO.Location = New System.Drawing.Point(50, 33)
        Me.lblSrNO.Name = "lblSrNO"
        Me.lblSrNO.Size = New System.Drawing.Size(32, 15)
        Me.lblSrNO.TabIndex = 3
        Me.lblSrNO.Text = "sdfs"
        Me.lblSrNO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVisitorPass
        '
        Me.lblVisitorPass.AutoSize = True
        Me.lblVisitorPass.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisitorPass.Location = New System.Drawing.Point(6, 10)
        Me.lblVisitorPass.Name = "lblVisitorPass"
        Me.lblVisitorPass.Size = New System.Drawing.Size(121, 22)
        Me.lblVisitorPass.TabIndex = 11
        Me.lblVisitorPass.Text = "Visitor Pass"
        '
        'pnlCon
        '
        Me.pnlCon.BackColor = System.Drawing.SystemColors.Window
        Me.pnlCon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCon.Controls.Add(Me.pctPhoto)
        Me.pnlCon.Controls.Add(Me.lblVisitorNameH)
        Me.pnlCon.Controls.Add(Me.lblCompanyNameV)
        Me.pnlCon.Controls.Add(Me.lblCompanyNameH)
        Me.pnlCon.Controls.Add(Me.lblVisitorTypeV)
        Me.pnlCon.Controls.Add(Me.lblCardNumberH)
        Me.pnlCon.Controls.Add(Me.lblNoOfVisitorsV)
        Me.pnlCon.Controls.Add(Me.lblEmployeeH)
        Me.pnlCon.Controls.Add(Me.lblInTimeV)
        Me.pnlCon.Controls.Add(Me.lblDeptH)
        Me.pnlCon.Controls.Add(Me.lblBelongingV)
        Me.pnlCon.Controls.Add(Me.lblLaptopH)
        Me.pnlCon.Controls.Add(Me.lblLaptopV)
        Me.pnlCon.Controls.Add(Me.lblBelongingH)
        Me.pnlCon.Controls.Add(Me.lblDeptV)
        Me.pnlCon.Controls.Add(Me.lblInTimeH)
        Me.pnlCon.Controls.Add(Me.lblEmployeeNameV)
        Me.pnlCon.Controls.Add(Me.lblVisitorTypeH)
        Me.pnlCon.Controls.Add(Me.lblCardNumberV)
        Me.pnlCon.Controls.Add(Me.lblNoOfVisitorsH)
        Me.pnlCon.Controls.Add(Me.lblVisitorNameV)
        Me.pnlCon.Location = New System.Drawing.Point(12, 53)
        Me.pnlCon.Name = "pnlCon"
        Me.pnlCon.Size = New System.Drawing.Size(346, 149)
        Me.pnlCon.TabIndex = 10
        '
        'pctPhoto
        '
        Me.pctPhoto.Location = New System.Drawing.Point(256, 3)
        Me.pctPhoto.Name = "pctPhoto"
        Me.pctPhoto.Size = New System.Drawing.Size(85, 68)
        Me.pctPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctPhoto.TabIndex = 9
        Me.pctPhoto.TabStop = False
        '
        'lblVisitorTypeV
        '
        Me.lblVisitorTypeV.AutoSize = True
        Me.lblVisitorTypeV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisitorTypeV.Location = New System.Drawing.Point(88, 132)
        Me.lblVisitorTypeV.Name = "lblVisitorTypeV"
        Me.lblVisitorTypeV.Size = New System.Drawing.Size(62, 14)
        Me.lblVisitorTypeV.TabIndex = 8
        Me.lblVisitorTypeV.Text = "VisitorType"
        '
        'lblNoOfVisitorsV
        '
        Me.lblNoOfVisitorsV.AutoSize = True
        Me.lblNoOfVisitorsV.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfVisitorsV.Location = New System.Drawing.Point(237, 100)
        Me.lblNoOfVisitorsV.Name = "lblNoOfVisitorsV"
        Me.lblNoOfVisitorsV.Size = New System.Drawing.Size(49, 16)
        Me.lblNoOfVisitorsV.TabIndex = 8
        Me.lblNoOfVisitorsV.Text = "NoOfVis"
        Me.lblNoOfVisitorsV.Visible = False
        '
        'lblEmployeeH
        '
        Me.lblEmployeeH.AutoSize = True
        Me.lblEmployeeH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeH.Location = New System.Drawing.Point(4, 36)
        Me.lblEmployeeH.Name = "lblEmployeeH"
        Me.lblEmployeeH.Size = New System.Drawing.Size(86, 14)
        Me.lblEmployeeH.TabIndex = 7
        Me.lblEmployeeH.Text = "Person To Visit :"
        '
        'lblInTimeV
        '
        Me.lblInTimeV.AutoSize = True
        Me.lblInTimeV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInTimeV.Location = New System.Drawing.Point(88, 100)
        Me.lblInTimeV.Name = "lblInTimeV"
        Me.lblInTimeV.Size = New System.Drawing.Size(37, 14)
        Me.lblInTimeV.TabIndex = 8
        Me.lblInTimeV.Text = "InTime"
        '
        'lblDeptH
        '
        Me.lblDeptH.AutoSize = True
        Me.lblDeptH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeptH.Location = New System.Drawing.Point(4, 52)
        Me.lblDeptH.Name = "lblDeptH"
        Me.lblDeptH.Size = New System.Drawing.Size(68, 14)
        Me.lblDeptH.TabIndex = 7
        Me.lblDeptH.Text = "Department :"
        '
        'lblBelongingV
        '
        Me.lblBelongingV.AutoSize = True
        Me.lblBelongingV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBelongingV.Location = New System.Drawing.Point(88, 84)
        Me.lblBelongingV.Name = "lblBelongingV"
        Me.lblBelongingV.Size = New System.Drawing.Size(54, 14)
        Me.lblBelongingV.TabIndex = 8
        Me.lblBelongingV.Text = "Belonging"
        '
        'lblLaptopH
        '
        Me.lblLaptopH.AutoSize = True
        Me.lblLaptopH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaptopH.Location = New System.Drawing.Point(4, 68)
        Me.lblLaptopH.Name = "lblLaptopH"
        Me.lblLaptopH.Size = New System.Drawing.Size(46, 14)
        Me.lblLaptopH.TabIndex = 7
        Me.lblLaptopH.Text = "Laptop :"
        '
        'lblLaptopV
        '
        Me.lblLaptopV.AutoSize = True
        Me.lblLaptopV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaptopV.Location = New System.Drawing.Point(88, 68)
        Me.lblLaptopV.Name = "lblLaptopV"
        Me.lblLaptopV.Size = New System.Drawing.Size(40, 14)
        Me.lblLaptopV.TabIndex = 8
        Me.lblLaptopV.Text = "Laptop"
        '
        'lblBelongingH
        '
        Me.lblBelongingH.AutoSize = True
        Me.lblBelongingH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBelongingH.Location = New System.Drawing.Point(4, 84)
        Me.lblBelongingH.Name = "lblBelongingH"
        Me.lblBelongingH.Size = New System.Drawing.Size(60, 14)
        Me.lblBelongingH.TabIndex = 7
        Me.lblBelongingH.Text = "Belonging :"
        '
        'lblDeptV
        '
        Me.lblDeptV.AutoSize = True
        Me.lblDeptV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeptV.Location = New System.Drawing.Point(88, 52)
        Me.lblDeptV.Name = "lblDeptV"
        Me.lblDeptV.Size = New System.Drawing.Size(62, 14)
        Me.lblDeptV.TabIndex = 8
        Me.lblDeptV.Text = "Department"
        '
        'lblInTimeH
        '
        Me.lblInTimeH.AutoSize = True
        Me.lblInTimeH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInTimeH.Location = New System.Drawing.Point(4, 100)
        Me.lblInTimeH.Name = "lblInTimeH"
        Me.lblInTimeH.Size = New System.Drawing.Size(46, 14)
        Me.lblInTimeH.TabIndex = 7
        Me.lblInTimeH.Text = "In Time :"
        '
        'lblEmployeeNameV
        '
        Me.lblEmployeeNameV.AutoSize = True
        Me.lblEmployeeNameV.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeNameV.Location = New System.Drawing.Point(88, 36)
        Me.lblEmployeeNameV.Name = "lblEmployeeNameV"
        Me.lblEmployeeNameV.Size = New System.Drawing.Size(53, 14)
        Me.lblEmployeeNameV.TabIndex = 8
        Me.lblEmployeeNameV.Text = "Employee"
        '
        'lblVisitorTypeH
        '
        Me.lblVisitorTypeH.AutoSize = True
        Me.lblVisitorTypeH.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVisitorTypeH.Location = New System.Drawing.Point(4, 132)
        Me.lblVisitorTypeH.Name = "lblVisitorTypeH"
        Me.lblVisitorTypeH.Size = New System.Drawing.Size(71, 14)
        Me.lblVisitorTypeH.TabIndex = 7
        Me.lblVisitorTypeH.Text = "Visitor Type :"
        '
        'lblNoOfVisitorsH
        '
        Me.lblNoOfVisitorsH.AutoSize = True
        Me.lblNoOfVisitorsH.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoOfVisitorsH.Location = New System.Drawing.Point(161, 100)
        Me.lblNoOfVisitorsH.Name = "lblNoOfVisitorsH"
        Me.lblNoOfVisitorsH.Size = New System.Drawing.Size(81, 16)
        Me.lblNoOfVisitorsH.TabIndex = 7
        Me.lblNoOfVisitorsH.Text = "No Of Visitors :"
        Me.lblNoOfVisitorsH.Visible = False
        '
        'lblPassValidFor
        '
        Me.lblPassValidFor.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassValidFor.Location = New System.Drawing.Point(10, 407)
        Me.lblPassValidFor.Name = "lblPassValidFor"
        Me.lblPassValidFor.RotationAngle = 180
        Me.lblPassValidFor.Size = New System.Drawing.Size(218, 11)
        Me.lblPassValidFor.TabIndex = 24
        Me.lblPassValidFor.Text = "This pass is valid only for location - "
        Me.lblPassValidFor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPassValidFor.TextDirection = CustomControl.OrientAbleTextControls.Direction.Normal
        Me.lblPassValidFor.TextOrientation = CustomControl.OrientAbleTextControls.Orientation.VertFacingLeft
        '
        'frmVisitorPass5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.ClientSize = New System.Drawing.Size(371, 488)
        Me.Controls.Add(Me.pnlVisitorPass)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmVisitorPass5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visitor Pass"
        Me.pnlVisitorPass.ResumeLayout(False)
        Me.pnlVisitorPass.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCon.ResumeLayout(False)
        Me.pnlCon.PerformLayout()
        CType(Me.pctPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblVisitorNameH As System.Windows.Forms.Label
    Friend WithEvents lblVisitorNameV As System.Windows.Forms.Label
    Friend WithEvents lblCompanyNameH As System.Windows.Forms.Label
    Friend WithEvents lblCompanyNameV As System.Windows.Forms.Label
    Friend WithEvents lblCardNumberH As System.Windows.Forms.Label
    Friend WithEvents lblCardNumberV As System.Windows.Forms.Label
    Friend WithEvents pnlVisitorPass As System.Windows.Forms.Panel
    Friend WithEvents lblEmployeeNameV As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeH As System.Windows.Forms.Label
    Friend WithEvents lblDeptV As System.Windows.Forms.Label
    Friend WithEvents lblDeptH As System.Windows.Forms.Label
    Friend WithEvents lblLaptopV As System.Windows.Forms.Label
    Friend WithEvents lblLaptopH As System.Windows.Forms.Label
    Friend WithEvents lblVisitorTypeV As System.Windows.Forms.Label
    Friend WithEvents lblInTimeV As System.Windows.Forms.Label
    Friend WithEvents lblBelongingV As System.Windows.Forms.Label
    Friend WithEvents lblVisitorTypeH As System.Windows.Forms.Label
    Friend WithEvents lblInTimeH As System.Windows.Forms.Label
    Friend WithEvents lblBelongingH As System.Windows.Forms.Label
    Friend WithEvents pctPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents lblNoOfVisitorsV As System.Windows.Forms.Label
    Friend WithEvents lblNoOfVisitorsH As System.Windows.Forms.Label
    Friend WithEvents pnlCon As System.Windows.Forms.Panel
    Friend WithEvents lblVisitorPass As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblSrNO As System.Windows.Forms.Label
    Friend WithEvents lblHSrNO As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label1 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label3 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label7 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label9 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label4 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label5 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label2 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label16 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label6 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label14 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label8 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents Label21 As CustomControl.OrientAbleTextControls.OrientedTextLabel
    Friend WithEvents lblPassValidFor As CustomControl.OrientAbleTextControls.OrientedTextLabel
End Class
