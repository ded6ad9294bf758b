Imports System
Imports System.Security.Cryptography
Imports System.Security.Principal
Imports System.Text
Imports System.Data
Imports System.Data.OleDb
Imports System.Configuration.ConfigurationSettings

Public Class MyIIdentity
    Implements IIdentity
    Private nameValue As String
    Private authenticatedValue As Boolean
    Private roleValue As Microsoft.VisualBasic.ApplicationServices.BuiltInRole

    Public ReadOnly Property AuthenticationType() As String Implements System.Security.Principal.IIdentity.AuthenticationType
        Get
            Return "Custom Authentication"
        End Get
    End Property
    Public ReadOnly Property IsAuthenticated() As Boolean Implements System.Security.Principal.IIdentity.IsAuthenticated
        Get
            Return authenticatedValue
        End Get
    End Property
    Public ReadOnly Property Name() As String Implements System.Security.Principal.IIdentity.Name
        Get
            Return nameValue
        End Get
    End Property
    Public ReadOnly Property Role() As Microsoft.VisualBasic.ApplicationServices.BuiltInRole
        Get
            Return roleValue
        End Get
    End Property
    Public Sub New(ByVal name As String, ByVal password As String)

        If IsValidNameAndPassword(name, password) Then
            Me.nameValue = name
            Me.authenticatedValue = True
            Me.roleValue = ApplicationServices.BuiltInRole.Administrator
        Else
            Me.nameValue = ""
            Me.authenticatedValue = False
            Me.roleValue = ApplicationServices.BuiltInRole.Guest
        End If

    End Sub

    Private Function IsValidNameAndPassword(ByVal username As String, ByVal password As String) As Boolean
        'retrieve the hashed password from the table
        'compute a hash of the password typed in
        'compare the hashed password from the table with the hashed typed-in password
        Dim fBase64Pwd As String = GetHashedPassword(username)
        Dim strSalt As String = GetSalt(username)
        Dim sTypedInPwd As String = strSalt + Trim(password)

        'Convert the string to u Byte array
        Dim sAry As Byte() = Encoding.Unicode.GetBytes(sTypedInPwd)
        Dim sSha1 As New SHA1CryptoServiceProvider

        'compute the hash, returns a byte array
        Dim hary As Byte()
        hary = sSha1.ComputeHash(sAry)

        ' Base64 encode the hash so we can do a string compare the
        ' the Base64 encoded hash string from the database.
        ' This option works well since we are storing a string
        ' in the database and not a byte array.
        Dim typedInPwd As String = Convert.ToBase64String(hary)

        Return (typedInPwd = fBase64Pwd)

    End Function

    Private Function GetHashedPassword(ByVal username As String) As String
        'This function queries the database and retrieves the Hashed Password
        'stored previously and returns it.

        Dim objRdrUser As System.Data.Common.DbDataReader = Nothing
        Dim retValue As String = ""
        Dim strSQL As String
        Try
            strSQL = "SELECT USMPassword  FROM usermasterUSM WHERE ucase(USMUserId)='" & Replace(username.ToUpper(), "'", "''") & "' AND DELETED = 'N'"
            objRdrUser = objCon.ExecuteReader(CommandType.Text, strSQL)
            If objRdrUser.HasRows Then
                objRdrUser.Read()
                retValue = objRdrUser.Item("USMPassword").ToString()
                objRdrUser.Close()
            End If


        Catch ex As Exception
        Finally
            If objRdrUser IsNot Nothing AndAlso Not objRdrUser.IsClosed Then
                objRdrUser.Close()
            End If
        End Try
        Return retValue

    End Function

    Private Function GetValidityUserPwd(ByVal username As String) As String

        Dim objRdrUser As System.Data.Common.DbDataReader = Nothing
        Dim retValueUserDt As String = ""
        Dim retValuePwdDt As String = ""
        Dim strSQL As String
        Try
            strSQL = "SELECT USMUSERVALIDDATE,USMPASSWORDVALIDDATE  FROM usermasterUSM WHERE UPPER(USMUserId)='" & Replace(username.ToUpper(), "'", "''") & "' AND DELETED = 'N'"
            objRdrUser = objCon.ExecuteReader(CommandType.Text, strSQL)
            If objRdrUser.HasRows Then
                objRdrUser.Read()
                retValueUserDt = objRdrUser.Item("USMUSERVALIDDATE").ToString()
                retValuePwdDt = objRdrUser.Item("USMPASSWORDVALIDDATE").ToString()
            End If
        Catch ex As Exception
        Finally
            If objRdrUser IsNot Nothing AndAlso Not objRdrUser.IsClosed Then
                objRdrUser.Close()
            End If
        End Try
        Return retValueUserDt & "|" & retValuePwdDt

    End Function

    Private Function GetSalt(ByVal username As String) As String
        'This function queries the database and retrieves the Salt
        'return the salt
        'This salt could be a database-wide salt, application-wide salt, user-specific salt, etc..
        'or this salt could be retrieved from the database for the given username.

        Return username.ToLower()

    End Function

End Class
