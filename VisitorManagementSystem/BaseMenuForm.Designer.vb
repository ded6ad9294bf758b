<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseMenuForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseMenuForm))
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblLoggedIn = New System.Windows.Forms.Label
        Me.lblLocationD = New System.Windows.Forms.Label
        Me.lblLocationH = New System.Windows.Forms.Label
        Me.pnlStrip = New System.Windows.Forms.Panel
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PurposeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LocationCompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartmentAllocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ServicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ServiceProviderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LocationServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TypeOfServiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserMAnagementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserFunctionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupFunctionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserAccessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupAccessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmployeeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmployeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SecretoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmployeeUploadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitorMasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitDetailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitCloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VisitIntermediateCLoseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PeriodBasedVisitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListOfVisitorInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListOfVisitorOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OutwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.pctBase = New System.Windows.Forms.PictureBox
        Me.CategoryWiseVisitorInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CategoryWiseVisitorOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MaterialInwardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartmentWiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartmentTimeWiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartmentPersonWiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartmentPersonTimeWiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TempPassHolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExpiaryPassHolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CurrentPassHolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportMailMgmtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VehicleTransactionRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlStrip.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        CType(Me.pctBase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Location = New System.Drawing.Point(846, 9)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(66, 13)
        Me.lbl1.TabIndex = 83
        Me.lbl1.Text = "User Name :"
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.Transparent
        Me.lbl2.Location = New System.Drawing.Point(846, 26)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(61, 13)
        Me.lbl2.TabIndex = 83
        Me.lbl2.Text = "Logged In :"
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.BackColor = System.Drawing.Color.Transparent
        Me.lblUserName.Location = New System.Drawing.Point(912, 9)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(66, 13)
        Me.lblUserName.TabIndex = 83
        Me.lblUserName.Text = "User Name :"
        '
        'lblLoggedIn
        '
        Me.lblLoggedIn.AutoSize = True
        Me.lblLoggedIn.BackColor = System.Drawing.Color.Transparent
        Me.lblLoggedIn.Location = New System.Drawing.Point(912, 26)
        Me.lblLoggedIn.Name = "lblLoggedIn"
        Me.lblLoggedIn.Size = New System.Drawing.Size(61, 13)
        Me.lblLoggedIn.TabIndex = 83
        Me.lblLoggedIn.Text = "Logged In :"
        '
        'lblLocationD
        '
        Me.lblLocationD.AutoSize = True
        Me.lblLocationD.BackColor = System.Drawing.Color.Transparent
        Me.lblLocationD.Location = New System.Drawing.Point(912, 42)
        Me.lblLocationD.Name = "lblLocationD"
        Me.lblLocationD.Size = New System.Drawing.Size(21, 13)
        Me.lblLocationD.TabIndex = 90
        Me.lblLocationD.Text = "loc"
        '
        'lblLocationH
        '
        Me.lblLocationH.AutoSize = True
        Me.lblLocationH.BackColor = System.Drawing.Color.Transparent
        Me.lblLocationH.Location = New System.Drawing.Point(846, 42)
        Me.lblLocationH.Name = "lblLocationH"
        Me.lblLocationH.Size = New System.Drawing.Size(54, 13)
        Me.lblLocationH.TabIndex = 89
        Me.lblLocationH.Text = "Location :"
        '
        'pnlStrip
        '
        Me.pnlStrip.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlStrip.BackgroundImage = CType(resources.GetObject("pnlStrip.BackgroundImage"), System.Drawing.Image)
        Me.pnlStrip.Controls.Add(Me.mnuMain)
        Me.pnlStrip.Location = New System.Drawing.Point(0, 105)
        Me.pnlStrip.Name = "pnlStrip"
        Me.pnlStrip.Size = New System.Drawing.Size(1016, 44)
        Me.pnlStrip.TabIndex = 84
        '
        'mnuMain
        '
        Me.mnuMain.BackColor = System.Drawing.Color.Transparent
        Me.mnuMain.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuMain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMain.GripMargin = New System.Windows.Forms.Padding(1024, 2, 0, 2)
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.UserMAnagementToolStripMenuItem, Me.EmployeeToolStripMenuItem, Me.VisitorToolStripMenuItem, Me.ReportsToolStripMenuItem, Me.ChangePasswordToolStripMenuItem, Me.OutwardToolStripMenuItem, Me.LogOutToolStripMenuItem})
        Me.mnuMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.mnuMain.Location = New System.Drawing.Point(0, 11)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.mnuMain.Size = New System.Drawing.Size(650, 19)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MasterToolStripMenuItem, Me.LocationToolStripMenuItem, Me.DepartmentToolStripMenuItem, Me.PurposeToolStripMenuItem, Me.CategoryToolStripMenuItem, Me.CardToolStripMenuItem, Me.LocationCompanyToolStripMenuItem, Me.DepartmentAllocationToolStripMenuItem, Me.ServicesToolStripMenuItem, Me.ServiceProviderToolStripMenuItem, Me.LocationServiceToolStripMenuItem, Me.TypeOfServiceToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(52, 18)
        Me.ToolStripMenuItem1.Text = "Master"
        '
        'MasterToolStripMenuItem
        '
        Me.MasterToolStripMenuItem.Name = "MasterToolStripMenuItem"
        Me.MasterToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.MasterToolStripMenuItem.Text = "Company"
        '
        'LocationToolStripMenuItem
        '
        Me.LocationToolStripMenuItem.Name = "LocationToolStripMenuItem"
        Me.LocationToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.LocationToolStripMenuItem.Text = "Location"
        '
        'DepartmentToolStripMenuItem
        '
        Me.DepartmentToolStripMenuItem.Name = "DepartmentToolStripMenuItem"
        Me.DepartmentToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DepartmentToolStripMenuItem.Text = "Department"
        '
        'PurposeToolStripMenuItem
        '
        Me.PurposeToolStripMenuItem.Name = "PurposeToolStripMenuItem"
        Me.PurposeToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.PurposeToolStripMenuItem.Text = "Purpose"
        '
        'CategoryToolStripMenuItem
        '
        Me.CategoryToolStripMenuItem.Name = "CategoryToolStripMenuItem"
        Me.CategoryToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CategoryToolStripMenuItem.Text = "Category"
        '
        'CardToolStripMenuItem
        '
        Me.CardToolStripMenuItem.Name = "CardToolStripMenuItem"
        Me.CardToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CardToolStripMenuItem.Text = "Card"
        '
        'LocationCompanyToolStripMenuItem
        '
        Me.LocationCompanyToolStripMenuItem.Name = "LocationCompanyToolStripMenuItem"
        Me.LocationCompanyToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.LocationCompanyToolStripMenuItem.Text = "Location - Company"
        '
        'DepartmentAllocationToolStripMenuItem
        '
        Me.DepartmentAllocationToolStripMenuItem.Name = "DepartmentAllocationToolStripMenuItem"
        Me.DepartmentAllocationToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DepartmentAllocationToolStripMenuItem.Text = "Department Allocation"
        '
        'ServicesToolStripMenuItem
        '
        Me.ServicesToolStripMenuItem.Name = "ServicesToolStripMenuItem"
        Me.ServicesToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ServicesToolStripMenuItem.Text = "Services"
        '
        'ServiceProviderToolStripMenuItem
        '
        Me.ServiceProviderToolStripMenuItem.Name = "ServiceProviderToolStripMenuItem"
        Me.ServiceProviderToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ServiceProviderToolStripMenuItem.Text = "Service Provider"
        '
        'LocationServiceToolStripMenuItem
        '
        Me.LocationServiceToolStripMenuItem.Name = "LocationServiceToolStripMenuItem"
        Me.LocationServiceToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.LocationServiceToolStripMenuItem.Text = "Location Service"
        '
        'TypeOfServiceToolStripMenuItem
        '
        Me.TypeOfServiceToolStripMenuItem.Name = "TypeOfServiceToolStripMenuItem"
        Me.TypeOfServiceToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.TypeOfServiceToolStripMenuItem.Text = "Type Of Service"
        '
        'UserMAnagementToolStripMenuItem
        '
        Me.UserMAnagementToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserToolStripMenuItem, Me.GroupToolStripMenuItem, Me.GroupUserToolStripMenuItem, Me.UserFunctionToolStripMenuItem, Me.GroupFunctionToolStripMenuItem, Me.UserAccessToolStripMenuItem, Me.GroupAccessToolStripMenuItem})
        Me.UserMAnagementToolStripMenuItem.Name = "UserMAnagementToolStripMenuItem"
        Me.UserMAnagementToolStripMenuItem.Size = New System.Drawing.Size(106, 18)
        Me.UserMAnagementToolStripMenuItem.Text = "User Management"
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.UserToolStripMenuItem.Text = "User"
        '
        'GroupToolStripMenuItem
        '
        Me.GroupToolStripMenuItem.Name = "GroupToolStripMenuItem"
        Me.GroupToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.GroupToolStripMenuItem.Text = "Group"
        '
        'GroupUserToolStripMenuItem
        '
        Me.GroupUserToolStripMenuItem.Name = "GroupUserToolStripMenuItem"
        Me.GroupUserToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.GroupUserToolStripMenuItem.Text = "Group User"
        '
        'UserFunctionToolStripMenuItem
        '
        Me.UserFunctionToolStripMenuItem.Name = "UserFunctionToolStripMenuItem"
        Me.UserFunctionToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.UserFunctionToolStripMenuItem.Text = "User Function"
        '
        'GroupFunctionToolStripMenuItem
        '
        Me.GroupFunctionToolStripMenuItem.Name = "GroupFunctionToolStripMenuItem"
        Me.GroupFunctionToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.GroupFunctionToolStripMenuItem.Text = "Group Function"
        '
        'UserAccessToolStripMenuItem
        '
        Me.UserAccessToolStripMenuItem.Name = "UserAccessToolStripMenuItem"
        Me.UserAccessToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.UserAccessToolStripMenuItem.Text = "User Access"
        '
        'GroupAccessToolStripMenuItem
        '
        Me.GroupAccessToolStripMenuItem.Name = "GroupAccessToolStripMenuItem"
        Me.GroupAccessToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.GroupAccessToolStripMenuItem.Text = "Group Access"
        '
        'EmployeeToolStripMenuItem
        '
        Me.EmployeeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EmployeToolStripMenuItem, Me.SecretoryToolStripMenuItem, Me.EmployeeUploadToolStripMenuItem})
        Me.EmployeeToolStripMenuItem.Name = "EmployeeToolStripMenuItem"
        Me.EmployeeToolStripMenuItem.Size = New System.Drawing.Size(65, 18)
        Me.EmployeeToolStripMenuItem.Text = "Employee"
        '
        'EmployeToolStripMenuItem
        '
        Me.EmployeToolStripMenuItem.Name = "EmployeToolStripMenuItem"
        Me.EmployeToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.EmployeToolStripMenuItem.Text = "Employee Master"
        '
        'SecretoryToolStripMenuItem
        '
        Me.SecretoryToolStripMenuItem.Name = "SecretoryToolStripMenuItem"
        Me.SecretoryToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SecretoryToolStripMenuItem.Text = "Secretory"
        '
        'EmployeeUploadToolStripMenuItem
        '
        Me.EmployeeUploadToolStripMenuItem.Name = "EmployeeUploadToolStripMenuItem"
        Me.EmployeeUploadToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.EmployeeUploadToolStripMenuItem.Text = "Employee Upload"
        '
        'VisitorToolStripMenuItem
        '
        Me.VisitorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisitorMasterToolStripMenuItem, Me.VisitDetailsToolStripMenuItem, Me.VisitCloseToolStripMenuItem, Me.VisitIntermediateCLoseToolStripMenuItem, Me.PeriodBasedVisitorToolStripMenuItem})
        Me.VisitorToolStripMenuItem.Name = "VisitorToolStripMenuItem"
        Me.VisitorToolStripMenuItem.Size = New System.Drawing.Size(50, 18)
        Me.VisitorToolStripMenuItem.Text = "Visitor"
        '
        'VisitorMasterToolStripMenuItem
        '
        Me.VisitorMasterToolStripMenuItem.Name = "VisitorMasterToolStripMenuItem"
        Me.VisitorMasterToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VisitorMasterToolStripMenuItem.Text = "Visitor Master"
        '
        'VisitDetailsToolStripMenuItem
        '
        Me.VisitDetailsToolStripMenuItem.Name = "VisitDetailsToolStripMenuItem"
        Me.VisitDetailsToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VisitDetailsToolStripMenuItem.Text = "Visit Details"
        '
        'VisitCloseToolStripMenuItem
        '
        Me.VisitCloseToolStripMenuItem.Name = "VisitCloseToolStripMenuItem"
        Me.VisitCloseToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VisitCloseToolStripMenuItem.Text = "Visit Close"
        '
        'VisitIntermediateCLoseToolStripMenuItem
        '
        Me.VisitIntermediateCLoseToolStripMenuItem.Name = "VisitIntermediateCLoseToolStripMenuItem"
        Me.VisitIntermediateCLoseToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.VisitIntermediateCLoseToolStripMenuItem.Text = "Visit Intermediate Close"
        '
        'PeriodBasedVisitorToolStripMenuItem
        '
        Me.PeriodBasedVisitorToolStripMenuItem.Name = "PeriodBasedVisitorToolStripMenuItem"
        Me.PeriodBasedVisitorToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PeriodBasedVisitorToolStripMenuItem.Text = "Period Based Visitor"
        '
        'ReportsToolStripMenuItem
        '
        Me.ReportsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListOfVisitorInToolStripMenuItem, Me.ListOfVisitorOutToolStripMenuItem, Me.CategoryWiseVisitorInToolStripMenuItem, Me.CategoryWiseVisitorOutToolStripMenuItem, Me.MaterialInwardToolStripMenuItem, Me.DepartmentWiseToolStripMenuItem, Me.DepartmentTimeWiseToolStripMenuItem, Me.DepartmentPersonWiseToolStripMenuItem, Me.DepartmentPersonTimeWiseToolStripMenuItem, Me.TempPassHolderToolStripMenuItem, Me.ExpiaryPassHolderToolStripMenuItem, Me.CurrentPassHolderToolStripMenuItem, Me.ReportMailMgmtToolStripMenuItem, Me.VehicleTransactionRegisterToolStripMenuItem})
        Me.ReportsToolStripMenuItem.Name = "ReportsToolStripMenuItem"
        Me.ReportsToolStripMenuItem.Size = New System.Drawing.Size(57, 18)
        Me.ReportsToolStripMenuItem.Text = "Reports"
        '
        'ListOfVisitorInToolStripMenuItem
        '
        Me.ListOfVisitorInToolStripMenuItem.Name = "ListOfVisitorInToolStripMenuItem"
        Me.ListOfVisitorInToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ListOfVisitorInToolStripMenuItem.Text = "List Of Visitor In"
        '
        'ListOfVisitorOutToolStripMenuItem
        '
        Me.ListOfVisitorOutToolStripMenuItem.Name = "ListOfVisitorOutToolStripMenuItem"
        Me.ListOfVisitorOutToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ListOfVisitorOutToolStripMenuItem.Text = "List Of Visitor Out"
        '
        'ChangePasswordToolStripMenuItem
        '
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(109, 18)
        Me.ChangePasswordToolStripMenuItem.Text = "Change Password"
        '
        'OutwardToolStripMenuItem
        '
        Me.OutwardToolStripMenuItem.Name = "OutwardToolStripMenuItem"
        Me.OutwardToolStripMenuItem.Size = New System.Drawing.Size(62, 18)
        Me.OutwardToolStripMenuItem.Text = "Outward"
        '
        'LogOutToolStripMenuItem
        '
        Me.LogOutToolStripMenuItem.Name = "LogOutToolStripMenuItem"
        Me.LogOutToolStripMenuItem.Size = New System.Drawing.Size(57, 18)
        Me.LogOutToolStripMenuItem.Text = "Log Out"
        '
        'pctBase
        '
        Me.pctBase.BackgroundImage = CType(resources.GetObject("pctBase.BackgroundImage"), System.Drawing.Image)
        Me.pctBase.Dock = System.Windows.Forms.DockStyle.Top
        Me.pctBase.InitialImage = CType(resources.GetObject("pctBase.InitialImage"), System.Drawing.Image)
        Me.pctBase.Location = New System.Drawing.Point(0, 0)
        Me.pctBase.Margin = New System.Windows.Forms.Padding(0)
        Me.pctBase.Name = "pctBase"
        Me.pctBase.Size = New System.Drawing.Size(1016, 105)
        Me.pctBase.TabIndex = 82
        Me.pctBase.TabStop = False
        '
        'CategoryWiseVisitorInToolStripMenuItem
        '
        Me.CategoryWiseVisitorInToolStripMenuItem.Name = "CategoryWiseVisitorInToolStripMenuItem"
        Me.CategoryWiseVisitorInToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CategoryWiseVisitorInToolStripMenuItem.Text = "Category Wise Visitor In"
        '
        'CategoryWiseVisitorOutToolStripMenuItem
        '
        Me.CategoryWiseVisitorOutToolStripMenuItem.Name = "CategoryWiseVisitorOutToolStripMenuItem"
        Me.CategoryWiseVisitorOutToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CategoryWiseVisitorOutToolStripMenuItem.Text = "Category Wise Visitor Out"
        '
        'MaterialInwardToolStripMenuItem
        '
        Me.MaterialInwardToolStripMenuItem.Name = "MaterialInwardToolStripMenuItem"
        Me.MaterialInwardToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.MaterialInwardToolStripMenuItem.Text = "Material Inward"
        '
        'DepartmentWiseToolStripMenuItem
        '
        Me.DepartmentWiseToolStripMenuItem.Name = "DepartmentWiseToolStripMenuItem"
        Me.DepartmentWiseToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DepartmentWiseToolStripMenuItem.Text = "Department Wise"
        '
        'DepartmentTimeWiseToolStripMenuItem
        '
        Me.DepartmentTimeWiseToolStripMenuItem.Name = "DepartmentTimeWiseToolStripMenuItem"
        Me.DepartmentTimeWiseToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DepartmentTimeWiseToolStripMenuItem.Text = "Department Time Wise"
        '
        'DepartmentPersonWiseToolStripMenuItem
        '
        Me.DepartmentPersonWiseToolStripMenuItem.Name = "DepartmentPersonWiseToolStripMenuItem"
        Me.DepartmentPersonWiseToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DepartmentPersonWiseToolStripMenuItem.Text = "Department Person Wise"
        '
        'DepartmentPersonTimeWiseToolStripMenuItem
        '
        Me.DepartmentPersonTimeWiseToolStripMenuItem.Name = "DepartmentPersonTimeWiseToolStripMenuItem"
        Me.DepartmentPersonTimeWiseToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DepartmentPersonTimeWiseToolStripMenuItem.Text = "Department Person Time Wise"
        '
        'TempPassHolderToolStripMenuItem
        '
        Me.TempPassHolderToolStripMenuItem.Name = "TempPassHolderToolStripMenuItem"
        Me.TempPassHolderToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.TempPassHolderToolStripMenuItem.Text = "Temp Pass Holder"
        '
        'ExpiaryPassHolderToolStripMenuItem
        '
        Me.ExpiaryPassHolderToolStripMenuItem.Name = "ExpiaryPassHolderToolStripMenuItem"
        Me.ExpiaryPassHolderToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ExpiaryPassHolderToolStripMenuItem.Text = "Expiary Pass Holder"
        '
        'CurrentPassHolderToolStripMenuItem
        '
        Me.CurrentPassHolderToolStripMenuItem.Name = "CurrentPassHolderToolStripMenuItem"
        Me.CurrentPassHolderToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CurrentPassHolderToolStripMenuItem.Text = "Current Pass Holder"
        '
        'ReportMailMgmtToolStripMenuItem
        '
        Me.ReportMailMgmtToolStripMenuItem.Name = "ReportMailMgmtToolStripMenuItem"
        Me.ReportMailMgmtToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ReportMailMgmtToolStripMenuItem.Text = "Report Mail Mgmt"
        '
        'VehicleTransactionRegisterToolStripMenuItem
        '
        Me.VehicleTransactionRegisterToolStripMenuItem.Name = "VehicleTransactionRegisterToolStripMenuItem"
        Me.VehicleTransactionRegisterToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.VehicleTransactionRegisterToolStripMenuItem.Text = "Vehicle Transaction Register"
        '
        'BaseMenuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.ClientSize = New System.Drawing.Size(1016, 704)
        Me.Controls.Add(Me.lblLocationD)
        Me.Controls.Add(Me.lblLocationH)
        Me.Controls.Add(Me.pnlStrip)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.lblLoggedIn)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.pctBase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "BaseMenuForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlStrip.ResumeLayout(False)
        Me.pnlStrip.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.pctBase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctBase As System.Windows.Forms.PictureBox
    Public WithEvents lbl1 As System.Windows.Forms.Label
    Public WithEvents lbl2 As System.Windows.Forms.Label
    Public WithEvents lblUserName As System.Windows.Forms.Label
    Public WithEvents lblLoggedIn As System.Windows.Forms.Label
    Friend WithEvents pnlStrip As System.Windows.Forms.Panel
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Public WithEvents lblLocationD As System.Windows.Forms.Label
    Public WithEvents lblLocationH As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserMAnagementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurposeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationCompanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentAllocationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ServiceProviderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LocationServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TypeOfServiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserFunctionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupFunctionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserAccessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupAccessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitorMasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitDetailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitCloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitIntermediateCLoseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PeriodBasedVisitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecretoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmployeeUploadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListOfVisitorInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListOfVisitorOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryWiseVisitorInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryWiseVisitorOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaterialInwardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentWiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentTimeWiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentPersonWiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepartmentPersonTimeWiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TempPassHolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExpiaryPassHolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CurrentPassHolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportMailMgmtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VehicleTransactionRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
