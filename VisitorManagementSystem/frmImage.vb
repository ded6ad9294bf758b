Imports System.Drawing.Bitmap
Public Class frmImage

    Private Sub frmImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption comes from p_strFormName, so that value must be set before the form loads.
        Me.Text = p_strFormName
    End Sub

    Private Sub frmImage_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Clicking the picture only shows an informational message box; nothing else changes.
        MsgBox("This is Demo version.", MsgBoxStyle.Information)
    End Sub
End Class
