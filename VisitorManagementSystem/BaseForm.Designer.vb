<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseForm))
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblLoggedIn = New System.Windows.Forms.Label
        Me.pnlStrip = New System.Windows.Forms.Panel
        Me.pctBase = New System.Windows.Forms.PictureBox
        Me.lblLocationD = New System.Windows.Forms.Label
        Me.lblLocationH = New System.Windows.Forms.Label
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
        'pnlStrip
        '
        Me.pnlStrip.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlStrip.BackgroundImage = CType(resources.GetObject("pnlStrip.BackgroundImage"), System.Drawing.Image)
        Me.pnlStrip.Location = New System.Drawing.Point(0, 105)
        Me.pnlStrip.Name = "pnlStrip"
        Me.pnlStrip.Size = New System.Drawing.Size(1016, 44)
        Me.pnlStrip.TabIndex = 84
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
        'BaseForm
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
        Me.Name = "BaseForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visitor Management System"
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
    Public WithEvents lblLocationD As System.Windows.Forms.Label
    Public WithEvents lblLocationH As System.Windows.Forms.Label
End Class
