Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboModems As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDial As System.Windows.Forms.Button
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdNum1 As System.Windows.Forms.Button
    Friend WithEvents cmdNum2 As System.Windows.Forms.Button
    Friend WithEvents cmdNum3 As System.Windows.Forms.Button
    Friend WithEvents cmdNum6 As System.Windows.Forms.Button
    Friend WithEvents cmdNum5 As System.Windows.Forms.Button
    Friend WithEvents cmdNum4 As System.Windows.Forms.Button
    Friend WithEvents cmdNum9 As System.Windows.Forms.Button
    Friend WithEvents cmdNum8 As System.Windows.Forms.Button
    Friend WithEvents cmdNum7 As System.Windows.Forms.Button
    Friend WithEvents cmdNumSharp As System.Windows.Forms.Button
    Friend WithEvents cmdNum0 As System.Windows.Forms.Button
    Friend WithEvents cmdNumDot As System.Windows.Forms.Button
    Friend WithEvents cmdHandUp As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdAreaCode As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdAreaCode = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboModems = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNumber = New System.Windows.Forms.TextBox
        Me.cmdHandUp = New System.Windows.Forms.Button
        Me.cmdDial = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdNumSharp = New System.Windows.Forms.Button
        Me.cmdNum0 = New System.Windows.Forms.Button
        Me.cmdNumDot = New System.Windows.Forms.Button
        Me.cmdNum9 = New System.Windows.Forms.Button
        Me.cmdNum8 = New System.Windows.Forms.Button
        Me.cmdNum7 = New System.Windows.Forms.Button
        Me.cmdNum6 = New System.Windows.Forms.Button
        Me.cmdNum5 = New System.Windows.Forms.Button
        Me.cmdNum4 = New System.Windows.Forms.Button
        Me.cmdNum3 = New System.Windows.Forms.Button
        Me.cmdNum2 = New System.Windows.Forms.Button
        Me.cmdNum1 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboModems)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNumber)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 258)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(297, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Main"
        Me.GroupBox1.Visible = False
        '
        'cmdAreaCode
        '
        Me.cmdAreaCode.Location = New System.Drawing.Point(16, 200)
        Me.cmdAreaCode.Name = "cmdAreaCode"
        Me.cmdAreaCode.Size = New System.Drawing.Size(120, 23)
        Me.cmdAreaCode.TabIndex = 6
        Me.cmdAreaCode.Text = "Area Code Setting "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(200, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Modem:"
        '
        'cboModems
        '
        Me.cboModems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModems.Location = New System.Drawing.Point(200, 40)
        Me.cboModems.Name = "cboModems"
        Me.cboModems.Size = New System.Drawing.Size(184, 21)
        Me.cboModems.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Number:"
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(8, 40)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(152, 20)
        Me.txtNumber.TabIndex = 1
        '
        'cmdHandUp
        '
        Me.cmdHandUp.Enabled = False
        Me.cmdHandUp.Location = New System.Drawing.Point(36, 27)
        Me.cmdHandUp.Name = "cmdHandUp"
        Me.cmdHandUp.Size = New System.Drawing.Size(105, 23)
        Me.cmdHandUp.TabIndex = 5
        Me.cmdHandUp.Text = "&HandUp"
        '
        'cmdDial
        '
        Me.cmdDial.Enabled = False
        Me.cmdDial.Location = New System.Drawing.Point(11, 229)
        Me.cmdDial.Name = "cmdDial"
        Me.cmdDial.Size = New System.Drawing.Size(128, 23)
        Me.cmdDial.TabIndex = 4
        Me.cmdDial.Text = "&Dial"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdClear)
        Me.GroupBox2.Controls.Add(Me.cmdNumSharp)
        Me.GroupBox2.Controls.Add(Me.cmdNum0)
        Me.GroupBox2.Controls.Add(Me.cmdNumDot)
        Me.GroupBox2.Controls.Add(Me.cmdNum9)
        Me.GroupBox2.Controls.Add(Me.cmdNum8)
        Me.GroupBox2.Controls.Add(Me.cmdNum7)
        Me.GroupBox2.Controls.Add(Me.cmdNum6)
        Me.GroupBox2.Controls.Add(Me.cmdNum5)
        Me.GroupBox2.Controls.Add(Me.cmdNum4)
        Me.GroupBox2.Controls.Add(Me.cmdNum3)
        Me.GroupBox2.Controls.Add(Me.cmdNum2)
        Me.GroupBox2.Controls.Add(Me.cmdNum1)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 334)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 122)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DialPad"
        Me.GroupBox2.Visible = False
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(48, 240)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(80, 24)
        Me.cmdClear.TabIndex = 12
        Me.cmdClear.Text = "&Clear"
        '
        'cmdNumSharp
        '
        Me.cmdNumSharp.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNumSharp.Location = New System.Drawing.Point(128, 184)
        Me.cmdNumSharp.Name = "cmdNumSharp"
        Me.cmdNumSharp.Size = New System.Drawing.Size(40, 32)
        Me.cmdNumSharp.TabIndex = 11
        Me.cmdNumSharp.Text = "#"
        '
        'cmdNum0
        '
        Me.cmdNum0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum0.Location = New System.Drawing.Point(72, 184)
        Me.cmdNum0.Name = "cmdNum0"
        Me.cmdNum0.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum0.TabIndex = 10
        Me.cmdNum0.Text = "0"
        '
        'cmdNumDot
        '
        Me.cmdNumDot.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNumDot.Location = New System.Drawing.Point(16, 184)
        Me.cmdNumDot.Name = "cmdNumDot"
        Me.cmdNumDot.Size = New System.Drawing.Size(40, 32)
        Me.cmdNumDot.TabIndex = 9
        Me.cmdNumDot.Text = "*"
        '
        'cmdNum9
        '
        Me.cmdNum9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum9.Location = New System.Drawing.Point(128, 136)
        Me.cmdNum9.Name = "cmdNum9"
        Me.cmdNum9.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum9.TabIndex = 8
        Me.cmdNum9.Text = "9"
        '
        'cmdNum8
        '
        Me.cmdNum8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum8.Location = New System.Drawing.Point(72, 136)
        Me.cmdNum8.Name = "cmdNum8"
        Me.cmdNum8.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum8.TabIndex = 7
        Me.cmdNum8.Text = "8"
        '
        'cmdNum7
        '
        Me.cmdNum7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum7.Location = New System.Drawing.Point(16, 136)
        Me.cmdNum7.Name = "cmdNum7"
        Me.cmdNum7.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum7.TabIndex = 6
        Me.cmdNum7.Text = "7"
        '
        'cmdNum6
        '
        Me.cmdNum6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum6.Location = New System.Drawing.Point(128, 88)
        Me.cmdNum6.Name = "cmdNum6"
        Me.cmdNum6.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum6.TabIndex = 5
        Me.cmdNum6.Text = "6"
        '
        'cmdNum5
        '
        Me.cmdNum5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum5.Location = New System.Drawing.Point(72, 88)
        Me.cmdNum5.Name = "cmdNum5"
        Me.cmdNum5.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum5.TabIndex = 4
        Me.cmdNum5.Text = "5"
        '
        'cmdNum4
        '
        Me.cmdNum4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum4.Location = New System.Drawing.Point(16, 88)
        Me.cmdNum4.Name = "cmdNum4"
        Me.cmdNum4.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum4.TabIndex = 3
        Me.cmdNum4.Text = "4"
        '
        'cmdNum3
        '
        Me.cmdNum3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum3.Location = New System.Drawing.Point(128, 40)
        Me.cmdNum3.Name = "cmdNum3"
        Me.cmdNum3.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum3.TabIndex = 2
        Me.cmdNum3.Text = "3"
        '
        'cmdNum2
        '
        Me.cmdNum2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum2.Location = New System.Drawing.Point(72, 40)
        Me.cmdNum2.Name = "cmdNum2"
        Me.cmdNum2.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum2.TabIndex = 1
        Me.cmdNum2.Text = "2"
        '
        'cmdNum1
        '
        Me.cmdNum1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cmdNum1.Location = New System.Drawing.Point(16, 40)
        Me.cmdNum1.Name = "cmdNum1"
        Me.cmdNum1.Size = New System.Drawing.Size(40, 32)
        Me.cmdNum1.TabIndex = 0
        Me.cmdNum1.Text = "1"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(181, 80)
        Me.Controls.Add(Me.cmdAreaCode)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdHandUp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdDial)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Dialer.NET"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
