Option Strict Off
Option Explicit On 

Public Class frmAreaCode

    ' To load setting into form
    Public strCountryCode As String
    Public strAreaCode As String

    Sub Load_Setting()
        ' Missing keys return "". Key names must match those saved in cmdOK_Click.
        strCountryCode = GetSetting("Dialer.NET", "AreaCodeSetting", "CountryAreaCode", "")
        strAreaCode = GetSetting("Dialer.NET", "AreaCodeSetting", "AreaCode", "")
        txtCountryCode.Text = strCountryCode
        txtAreaCode.Text = strAreaCode
    End Sub
    
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' When ok button click, this will Save the area code for
        ' Future use.

        strCountryCode = txtCountryCode.Text
        strAreaCode = txtAreaCode.Text
        ' Save the Setting in Windows Register
        SaveSetting("Dialer.NET", "AreaCodeSetting", "CountryAreaCode", strCountryCode)
        SaveSetting("Dialer.NET", "AreaCodeSetting", "AreaCode", strAreaCode)
        ' Ends the dialog by hiding rather than closing it, so the instance can be shown again
        ' without Load rerunning; a plain Hide would leave the owner disabled.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub frmAreaCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_Setting()
    End Sub

    ''' <summary>
    ''' Runs on every refocus, so unsaved text in the boxes is replaced by the stored values.
    ''' </summary>
    Private Sub frmAreaCode_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Load_Setting()
    End Sub

End Class
