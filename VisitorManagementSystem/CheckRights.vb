Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.configuration.ConfigurationSettings
Imports System.Windows.Forms

Public Class CheckRights


    Private objDB As RENRITRO.Win.DataConnection.DBProvider
    Private blnAddRight As Boolean
    ' variable to hold Add Right
    Private blnEditRight As Boolean
    ' variable to hold Edit Right
    Private blnDeleteRight As Boolean
    ' variable to hold Delete Right

    Public ReadOnly Property AddRight() As Boolean
        Get
            Return blnAddRight
        End Get
    End Property

    Public ReadOnly Property EditRight() As Boolean
        Get
            Return blnEditRight
        End Get
    End Property

    Public ReadOnly Property DeleteRight() As Boolean
        Get
            Return blnDeleteRight
        End Get
    End Property

    ''' <summary>
    ''' This is used to get the rights information for the 
    ''' particular functionality and user.
    ''' if the user or user group has rights to Add, Edit
    ''' and delete a record, having in any one of the database
    ''' level.
    ''' </summary>
    ''' <param name="strUserId"></param>
    ''' <param name="strFunctionId"></param>
    ''' <remarks></remarks>
    Public Sub GetRights(ByVal strUserId As String, ByVal strFunctionId As String)

        blnAddRight = False
        ' variable to hold Add Right
        blnEditRight = False
        ' variable to hold Edit Right
        blnDeleteRight = False
        ' variable to hold Delete Right

        Dim objDS As DataSet
        Dim strSQL As String
        Dim objRow As DataRow

        Try

            strSQL = "SELECT CANADD as AddRight,CANMODIFY as EditRight,CANDELETE as DeleteRight FROM " & _
                      "userfunctionufd WHERE ucase(UFDUserId_PK)='" & Replace(strUserId.ToUpper(), "'", "''") & _
                      "' AND UFDFunctionId_PK='" & Replace(strFunctionId, "'", "''") & "'"
            objDS = objCon.DataAdapter(CommandType.Text, strSQL, "Rights")

            ' Get individual rights information
            For Each objRow In objDS.Tables("Rights").Rows
                ' Setting AddRight column value to Add Right
                If objRow("AddRight").ToString.Equals("Y") And (Not blnAddRight) Then blnAddRight = True

                ' Setting EditRight column value to Edit Right
                If objRow("EditRight").ToString.Equals("Y") And (Not blnEditRight) Then blnEditRight = True

                ' Setting DeleteRight column value to Delete Right
                If objRow("DeleteRight").ToString.Equals("Y") And (Not blnDeleteRight) Then blnDeleteRight = True
            Next
            If objDS.IsInitialized Then objDS.Dispose()


            ' To get the group wise rights information
            strSQL = "SELECT CANADD as AddRight,CANMODIFY as EditRight,CANDELETE as DeleteRight FROM " & _
             "groupfunctiongfu WHERE GFUFunctionID_PK='" & Replace(strFunctionId, "'", "''") & _
             "' AND GFUGroupId_PK IN ( SELECT GRUGroupId_PK FROM " & _
             "groupusergru WHERE ucase(GRUUserID_PK)='" & Replace(strUserId.ToUpper(), "'", "''") & "')"

            objDS = objCon.DataAdapter(CommandType.Text, strSQL, "Rights")

            ' Get group wise rights information
            For Each objRow In objDS.Tables("Rights").Rows
                ' Setting AddRight column value to Add Right
                If objRow("AddRight").ToString.Equals("Y") And (Not blnAddRight) Then blnAddRight = True

                ' Setting EditRight column value to Edit Right
                If objRow("EditRight").ToString.Equals("Y") And (Not blnEditRight) Then blnEditRight = True

                ' Setting DeleteRight column value to Delete Right
                If objRow("DeleteRight").ToString.Equals("Y") And (Not blnDeleteRight) Then blnDeleteRight = True
            Next

            If objDS.IsInitialized Then objDS.Dispose()

        Catch objExp As Exception
            Throw New Exception("Error while accesing the user rights information")
        End Try
    End Sub

End Class
