''' <summary>
''' Acts as the application's main menu: each menu item hides this form, opens another form modally,
''' and shows this form again once that one closes. The Visit Details item opens a new registration
''' form set up through a property. Almost every other item reuses the single default instance of
''' frmImage, first pointing its picture box at a JPEG in the images folder beside the executable.
''' Because each handler hides the menu before the modal call and shows it after, only one window is
''' visible at a time. The Log Out item is the exception: it closes the form rather than hiding it.
''' </summary>
Public Class BaseMenuForm

    ''' <summary>
    ''' Runs once before the form is first shown, so the header labels are filled and reparented
    ''' before the user sees them.
    ''' </summary>
    Private Sub BaseMenuForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Replaces the designer's LightBlue with RGB(231, 243, 252).
        Me.BackColor = System.Drawing.Color.FromArgb(231, 243, 252)
        ' Both header values are fixed strings assigned here, not read from a login or any
        ' settings source in this form.
        lblUserName.Text = "Admin"
        lblLocationD.Text = "RENRITRO Tech"
        ' ToShortDateString formats the current date with the current culture's short date pattern
        ' and drops the time of day, so the text differs between machines with different regional
        ' settings.
        lblLoggedIn.Text = Now.ToShortDateString()
        ' Making each label a child of pctBase adds it to the picture box's control collection, so
        ' it draws above the picture. Its Location is then measured from the picture box's
        ' top-left corner rather than the form's, so a label placed relative to the form in the
        ' designer shifts by the picture box's offset.
        lbl1.Parent = pctBase
        lbl2.Parent = pctBase
        lblLoggedIn.Parent = pctBase
        lblUserName.Parent = pctBase
        lblLocationH.Parent = pctBase
        lblLocationD.Parent = pctBase
    End Sub

    ''' <summary>
    ''' Unlike the image items, this builds a new frmRegistration on every click, so no field values
    ''' carry over from an earlier visit.
    ''' </summary>
    Private Sub VisitDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitDetailsToolStripMenuItem.Click

        Me.Hide()
        Dim f As New frmRegistration
        ' Assigned before ShowDialog, since any code the form runs while opening sees only values
        ' set beforehand.
        f.ForContractEmp = False
        f.ShowDialog()
        ' A form shown with ShowDialog is hidden, not disposed, when the user closes it, so the
        ' explicit Dispose releases its window handle and controls. Clearing f afterwards only
        ' drops the local reference.
        f.Dispose()
        f = Nothing

        Me.Show()

    End Sub

    Private Sub mnuMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMain.Click

    End Sub

    Private Sub mnuMain_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuMain.ItemClicked

    End Sub

    Private Sub LogOutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOutToolStripMenuItem.Click
        ' Closes the menu instead of hiding it, so no later Me.Show restores it.
        Me.Close()
    End Sub

    ''' <summary>
    ''' This and every handler below follow one pattern: set ImageLocation on the default frmImage
    ''' instance, hide the menu, block in ShowDialog until the viewer closes, then show the menu
    ''' again. The default instance is not disposed after ShowDialog, so the same form is reused and
    ''' only the picture changes between items.
    ''' </summary>
    Private Sub MasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterToolStripMenuItem.Click
        ' The path is plain concatenation: with StartupPath C:\App this yields
        ' C:\App\images\company.jpg, since StartupPath carries no trailing backslash.
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\company.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        ' Show runs only after ShowDialog returns, that is, once the viewer form has been closed.
        Me.Show()
    End Sub

    Private Sub UserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\user.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub LocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\location.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub DepartmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\department.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub PurposeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurposeToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\purpose.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub CategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoryToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\category.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub CardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CardToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\card.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub LocationCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationCompanyToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\locationcompany.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub DepartmentAllocationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentAllocationToolStripMenuItem.Click
        ' The space is part of the literal file name, so the JPEG on disk must carry the same
        ' spaced name.
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\department allocation.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub ServicesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServicesToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\service.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub ServiceProviderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServiceProviderToolStripMenuItem.Click
        ' Like the department allocation item, this path contains a space that must match the
        ' stored file name exactly.
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\service provider.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub LocationServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LocationServiceToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\locationservices.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub TypeOfServiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TypeOfServiceToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\typeofservice.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub GroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\group.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub GroupUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupUserToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\groupuser.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub UserFunctionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserFunctionToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\userfunction.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub GroupFunctionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupFunctionToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\groupfunction.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub UserAccessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserAccessToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\useraccess.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub GroupAccessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupAccessToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\groupaccess.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub EmployeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\employee.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub SecretoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecretoryToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\secretory.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub EmployeeUploadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeUploadToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\employeeupload.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub VisitorMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitorMasterToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\visitor.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub VisitCloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitCloseToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\visitclose.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub VisitIntermediateCLoseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitIntermediateCLoseToolStripMenuItem.Click
        ' The file name need not match the menu item's name: this item maps to
        ' visitcloseinterm.jpg.
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\visitcloseinterm.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub PeriodBasedVisitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeriodBasedVisitorToolStripMenuItem.Click
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\periodbased.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        ' Even the change-password item only shows an image in frmImage; no password logic runs in
        ' this form.
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\changepwd.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub

    Private Sub OutwardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutwardToolStripMenuItem.Click
        ' Windows file names are case-insensitive, so the capital M in Material.jpg matches the
        ' file whatever case it is stored with.
        frmImage.PictureBox1.ImageLocation = Application.StartupPath + "\images\Material.jpg"
        Me.Hide()
        frmImage.ShowDialog()
        Me.Show()
    End Sub
End Class
