''' <summary>
''' Sets the form's light blue background, fills header labels with a fixed user, today's date and
''' location, then moves six labels onto pctBase.
''' </summary>
Public Class BaseForm

    Private Sub BaseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.FromArgb(231, 243, 252)
        Me.lblUserName.Text = "Admin"
        Me.lblLoggedIn.Text = Now.ToShortDateString
        Me.lblLocationD.Text = "Contoso Works"
        ' Each label becomes a child of pctBase, so it draws over the picture, and its Location
        ' now counts from pctBase's corner.
        Me.lbl1.Parent = Me.pctBase
        Me.lbl2.Parent = Me.pctBase
        Me.lblLoggedIn.Parent = Me.pctBase
        Me.lblUserName.Parent = Me.pctBase
        Me.lblLocationH.Parent = Me.pctBase
        Me.lblLocationD.Parent = Me.pctBase

    End Sub
End Class
