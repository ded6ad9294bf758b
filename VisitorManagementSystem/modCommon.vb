Imports System.Configuration
Imports RENRITRO.Win.DataConnection

''' <summary>
''' The database whose SQL dialect the queries are written in. Access and Oracle share the
''' Access/Oracle branches (1); MySQL and MSSQL share the MySQL branches (3).
''' </summary>
Public Enum DBTypeEnum
    Access = 1
    Oracle = 1
    MySQL = 3
    MSSQL = 3
End Enum

''' <summary>
''' The application's shared state: the data connection, the session's globals and the parameters
''' read from PARAMETERMASTERPAM at login.
''' </summary>
Public Module modCommon

    Public objCon As DBProvider
    Public g_DbType As DBTypeEnum
    Public g_OrgCode As String = ConfigurationManager.AppSettings("OrgCode")
    Public g_LocationId As String = ConfigurationManager.AppSettings("LocationId")
    Public g_UserId As String = ""
    Public g_UserEmpId As String = ""
    Public g_AppName As String = ""
    Public g_FuncId As String = ""
    Public currTollMenuItem As ToolStripMenuItem
    Public Login As Boolean

    Public p_strFormName As String = ""
    Public p_IsTapiAllowed As String = "N"
    Public p_blnAskNoOfVisitors As Boolean
    Public p_blnPhotoIDRequired As Boolean
    Public p_blnCardRequired As Boolean
    Public p_DisplayNotification As String = "N"
    Public p_blnPrintPass As Boolean
    Public p_PhotoFileSystem As String = "N"
    Public p_strBlacklistText As String = ""
    Public p_FetchNoOfVisitors As String = ""
    Public p_LocationName As String = ""

    ''' <summary>Doubles single quotes, for a value placed inside a quoted SQL literal.</summary>
    Public Function ReQ(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>Reads this organisation and location's parameters; Y/N ones become Booleans.</summary>
    Public Sub GetParameters()
        Dim objCommon As New clsCommonLib
        p_strFormName = objCommon.GetParameter("FORMNAME")
        p_IsTapiAllowed = objCommon.GetParameter("TAPIALLOWED")
        p_blnAskNoOfVisitors = objCommon.GetParameter("ASKNOOFVISITORS") = "Y"
        p_blnPhotoIDRequired = objCommon.GetParameter("PHOTOIDREQUIRED") = "Y"
        p_blnCardRequired = objCommon.GetParameter("CARDREQUIRED") = "Y"
        p_DisplayNotification = objCommon.GetParameter("DISPLAYNOTIFICATION")
        p_blnPrintPass = objCommon.GetParameter("PRINTPASS") = "Y"
        p_PhotoFileSystem = objCommon.GetParameter("PHOTOFILESYSTEM")
        p_strBlacklistText = objCommon.GetParameter("BLACKLISTTEXT")
        p_FetchNoOfVisitors = objCommon.GetParameter("FETCHNOOFVISITORS")
        p_LocationName = objCommon.GetParameter("LOCATIONNAME")
    End Sub

    ''' <summary>
    ''' Adds a text column bound to the data column strName. strHeader is "header|Y" for a visible
    ''' column or "header|N" for a hidden one.
    ''' </summary>
    Public Sub AddDataGridColumn(ByVal strName As String, ByVal strHeader As String, ByVal dgv As DataGridView)
        Dim strParts() As String = strHeader.Split("|"c)
        Dim col As New DataGridViewTextBoxColumn
        col.Name = strName
        col.DataPropertyName = strName
        col.HeaderText = strParts(0)
        col.Visible = strParts.Length < 2 OrElse strParts(1) = "Y"
        dgv.Columns.Add(col)
    End Sub
End Module
