Imports System.Security.Principal
Public Class MyIPrincipal
    Implements IPrincipal
    ''' <summary>
    ''' Set once by the constructor and never replaced, so IsInRole always reads the role that was
    ''' decided at login.
    ''' </summary>
    Private identityValue As MyIIdentity
    Public ReadOnly Property Identity() As System.Security.Principal.IIdentity Implements System.Security.Principal.IPrincipal.Identity
        Get
            Return identityValue
        End Get
    End Property
    Public Function IsInRole(ByVal role As String) As Boolean Implements System.Security.Principal.IPrincipal.IsInRole

        ' Compares with the enum member's name, which is "Administrator" after a valid login and
        ' "Guest" otherwise, so the match is case-sensitive.
        Return role = identityValue.Role.ToString()

    End Function
    Public Sub New(ByVal name As String, ByVal password As String)
        ' The identity constructor does the password check, so a failed login still produces a
        ' principal whose identity is unauthenticated.
        identityValue = New MyIIdentity(name, password)
    End Sub
End Class
