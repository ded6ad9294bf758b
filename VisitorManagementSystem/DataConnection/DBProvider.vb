Imports System.Configuration
Imports System.Data.Common

Namespace Global.RENRITRO.Win.DataConnection

    ''' <summary>
    ''' The data layer: one connection through the ADO.NET provider factory and connection string
    ''' that App.config's connection string "VMS" names.
    ''' </summary>
    Public Class DBProvider

        Public Enum TransactionType
            RollbackTransaction
        End Enum

        Private objFactory As DbProviderFactory
        Private objConnection As DbConnection
        Private objTransaction As DbTransaction

        Public Sub New()
            Dim objSetting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("VMS")
            objFactory = DbProviderFactories.GetFactory(objSetting.ProviderName)
            objConnection = objFactory.CreateConnection()
            objConnection.ConnectionString = objSetting.ConnectionString
        End Sub

        Public Sub EstablishFactoryConnection()
            If objConnection.State <> ConnectionState.Open Then objConnection.Open()
        End Sub

        Public Sub CloseFactoryConnection()
            objConnection.Close()
        End Sub

        ''' <summary>arrParameters holds a name in column 0 and its value in column 1 of each row.</summary>
        Private Function CreateCommand(ByVal cmdType As CommandType, ByVal strSQL As String, Optional ByVal arrParameters(,) As Object = Nothing) As DbCommand
            EstablishFactoryConnection()
            Dim cmd As DbCommand = objConnection.CreateCommand()
            cmd.CommandType = cmdType
            cmd.CommandText = strSQL
            cmd.Transaction = objTransaction
            If arrParameters IsNot Nothing Then
                For intRow As Integer = 0 To arrParameters.GetUpperBound(0)
                    Dim objParameter As DbParameter = objFactory.CreateParameter()
                    objParameter.ParameterName = CStr(arrParameters(intRow, 0))
                    objParameter.Value = If(arrParameters(intRow, 1), DBNull.Value)
                    cmd.Parameters.Add(objParameter)
                Next
            End If
            Return cmd
        End Function

        Public Function ExecuteReader(ByVal cmdType As CommandType, ByVal strSQL As String) As DbDataReader
            Return CreateCommand(cmdType, strSQL).ExecuteReader()
        End Function

        Public Function DataAdapter(ByVal cmdType As CommandType, ByVal strSQL As String, Optional ByVal strTable As String = "Table") As DataSet
            Dim ds As New DataSet
            Using da As DbDataAdapter = objFactory.CreateDataAdapter()
                da.SelectCommand = CreateCommand(cmdType, strSQL)
                da.Fill(ds, strTable)
            End Using
            Return ds
        End Function

        Public Function ExecuteNonQuery(ByVal cmdType As CommandType, ByVal strSQL As String) As Integer
            Return CreateCommand(cmdType, strSQL).ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar(ByVal cmdType As CommandType, ByVal strSQL As String) As Object
            Return CreateCommand(cmdType, strSQL).ExecuteScalar()
        End Function

        ''' <summary>With blnWithParameters, the name/value rows of arrParameters are bound to the SQL.</summary>
        Public Function ExecuteScalar(ByVal blnWithParameters As Boolean, ByVal cmdType As CommandType, ByVal strSQL As String, ByVal arrParameters(,) As Object) As Object
            Return CreateCommand(cmdType, strSQL, If(blnWithParameters, arrParameters, Nothing)).ExecuteScalar()
        End Function

        ''' <summary>Rolls back the open transaction, if there is one.</summary>
        Public Sub TransactionHandler(ByVal objType As TransactionType)
            If objType = TransactionType.RollbackTransaction AndAlso objTransaction IsNot Nothing Then
                objTransaction.Rollback()
                objTransaction = Nothing
            End If
        End Sub
    End Class
End Namespace
