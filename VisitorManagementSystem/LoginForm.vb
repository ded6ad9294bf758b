Imports System.Security.Principal
Imports VisitorManagementSystem.clsCommonLib
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing
Public Class LoginForm

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If GetNumberOfRecords() = True Then
            If txtUsername.Text.ToLower = "admin" And txtPassword.Text = "admin" Then
                Login = True
                GetParameters()
                Dim p As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("PopupRecept")
                For Each p1 As Process In p
                    p1.Kill()
                Next
                System.Diagnostics.Process.Start(Application.StartupPath & "\Notification\Receptionist\PopupRecept.exe")

                Dim pName As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName("PopupNotifyServer")
                For Each p1 As Process In pName
                    p1.Kill()
                Next
                System.Diagnostics.Process.Start(Application.StartupPath & "\Notification\Employee\PopupNotifyServer.exe")
                Me.Close()
            Else
                MsgBox("The username and password pair is incorrect")
                Login = False
            End If
        Else
            MsgBox("VMS Demo Version Trial Period Expired")
        End If
    End Sub

    Private Function GetNumberOfRecords() As Boolean
        Dim ds As New DataSet
        Dim sSql = "SELECT VISITORID,EMAIL FROM VISITOR"
        ds = objCon.DataAdapter(CommandType.Text, sSql, "COUNT")

        If ds.Tables("COUNT").Rows.Count > 50 Or ds.Tables("COUNT").Rows.Count = 0 Then
            Return False
        ElseIf ds.Tables("COUNT").Rows.Count = 1 Then
            If ds.Tables("COUNT").Rows(0).Item("EMAIL").ToString = "trial.user@example.com" Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If

    End Function

    Private Function GetValidityUserPwd(ByVal username As String) As Boolean

        Dim drData As System.Data.Common.DbDataReader = Nothing
        Dim sSql As String
        Dim sValidDate As String = ""
        Dim pwdValidDate As String = ""
        Dim sCurrDate As String = ""
        Dim objCommonLib As New clsCommonLib
        Dim valid As Boolean = True

        Try
            GetParameters()
            objCommonLib.getDatabaseType()
            sSql = "SELECT USMUSERVALIDDATE,USMPASSWORDVALIDDATE  FROM usermasterUSM WHERE ucase(USMUserId)='" & username.ToUpper.Replace("'", "''") & "' AND DELETED = 'N'"
            drData = objCon.ExecuteReader(CommandType.Text, sSql)
            If drData.HasRows Then
                drData.Read()
                sValidDate = drData.Item("USMUSERVALIDDATE").ToString
                pwdValidDate = drData.Item("USMPASSWORDVALIDDATE").ToString
                drData.Close()
            End If

            sCurrDate = objCommonLib.GetDatabaseDate

            If CDate(sValidDate) <= CDate(sCurrDate) Then
                MsgBox("User Validity date has been expired...")
                valid = False
            ElseIf CDate(pwdValidDate) <= CDate(sCurrDate) Then
                MsgBox("User Password Validity date has been expired...")
                valid = False
            End If

            RetreiveCompanyLogo()

        Catch ex As Exception
            valid = False
        Finally
            If drData IsNot Nothing AndAlso drData.IsClosed = False Then
                drData.Close()
            End If
        End Try

        Return valid
    End Function

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        End
        Me.Close()
    End Sub

    Private Sub RetreiveCompanyLogo()
        Dim byteLogo As Byte()
        Dim myCallBack As New System.Drawing.Image.GetThumbnailImageAbort(AddressOf CallBackMethod)
        Dim imgNew As Image
        Dim objCom As New clsCommonLib
        Dim ds As DataSet
        Dim sSql, sPath, sCompanyId, sFileName As String
        sPath = String.Empty
        sFileName = String.Empty
        sSql = "SELECT COMPANYMST.COMPANYID,COMPANYMST.NAME,COMPANYMST.COMPANYLOGO" & _
                    " FROM COMPANYMST,COMPANYLOCATION" & _
                    " WHERE COMPANYLOCATION.LOCATIONID = '" & Replace(g_LocationId, "'", "''") & "' AND COMPANYLOCATION.COMPANYID = COMPANYMST.COMPANYID"
        ds = objCon.DataAdapter(CommandType.Text, sSql, "Logo")
        For Each dr As DataRow In ds.Tables("Logo").Rows

            If Not dr.Item("COMPANYLOGO").Equals(DBNull.Value) Then
                byteLogo = DirectCast(dr("COMPANYLOGO"), Byte())
                If byteLogo.Length <> 0 Then
                    imgNew = Image.FromStream(New MemoryStream(byteLogo))
                Else
                    imgNew = Nothing
                End If
                ' '''''''''''''''''''''''''change image size'''''''''''''''''''''''''''
                imgNew = imgNew.GetThumbnailImage(89, 42, myCallBack, IntPtr.Zero)
                sCompanyId = dr.Item("COMPANYID")
                sPath = Application.StartupPath & "\\CompanyLogo\\"
                If Not System.IO.Directory.Exists(sPath) Then
                    System.IO.Directory.CreateDirectory(sPath)
                End If
                sPath = sPath & "\\" & sCompanyId & ".jpg"
                imgNew.Save(sPath, System.Drawing.Imaging.ImageFormat.Jpeg)

                sFileName = sCompanyId & ".jpg"
            Else
                imgNew = Nothing
            End If

        Next

    End Sub

    Function CallBackMethod() As Boolean
        Return False
    End Function

End Class
