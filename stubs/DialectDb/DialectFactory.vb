' Stand-in for the Access/Oracle database engine that the visitor management system's SQL is written
' for, which can't be had here. It is an ADO.NET provider (invariant name DialectDb) that takes that
' SQL, rewrites its Access and Oracle dialect into SQLite's and hands it on to SQLite through
' Mono.Data.Sqlite. Its connection string is SQLite's, plus Schema=<script>: when the Data Source
' file is missing, it is made from that script. Relative files are taken from the program's folder.
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public NotInheritable Class DialectFactory
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New DialectFactory

    Public Overrides Function CreateConnection() As DbConnection
        Return New DialectConnection
    End Function

    Public Overrides Function CreateCommand() As DbCommand
        Return New DialectCommand
    End Function

    Public Overrides Function CreateParameter() As DbParameter
        Return New SqliteParameter
    End Function

    Public Overrides Function CreateDataAdapter() As DbDataAdapter
        Return New DialectDataAdapter
    End Function

    ''' <summary>Rewrites the Access/Oracle dialect into SQLite's, outside quoted literals.</summary>
    Public Shared Function Translate(ByVal strSQL As String) As String
        Dim strLimit As String = ""
        Dim parts() As String = Regex.Split(strSQL, "('(?:[^']|'')*')")
        For i As Integer = 0 To parts.Length - 1 Step 2
            Dim s As String = parts(i)
            s = Regex.Replace(s, "\bucase\s*\(", "upper(", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\bnvl\s*\(", "ifnull(", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\btrunc\s*\(", "date(", RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "\b(now|sysdate)\b(?!\s*\()", "datetime('now','localtime')", RegexOptions.IgnoreCase)
            ' Oracle applies ROWNUM before ORDER BY, but the LIMIT added here counts rows after
            ' sorting. A sorted query with "and rownum <= 5" therefore keeps the first five sorted
            ' rows, not Oracle's five unsorted ones. Only the last part of the text that matches
            ' sets the limit.
            Dim m As Match = Regex.Match(s, "\band\s+rownum\s*<=\s*(\d+)", RegexOptions.IgnoreCase)
            If m.Success Then
                strLimit = " LIMIT " & m.Groups(1).Value
                s = s.Remove(m.Index, m.Length)
            End If
            parts(i) = s
        Next
        strSQL = String.Concat(parts)
        ' to_char(date, 'YYYY') spans a literal, so it is rewritten on the whole text.
        strSQL = Regex.Replace(strSQL, "\bto_char\s*\(\s*(.+?)\s*,\s*'YYYY'\s*\)", "strftime('%Y', $1)", RegexOptions.IgnoreCase)
        Return strSQL & strLimit
    End Function
End Class

Public Class DialectDataAdapter
    Inherits DbDataAdapter
End Class

Public Class DialectConnection
    Inherits DbConnection

    Friend ReadOnly Inner As New SqliteConnection
    Private strConnection As String = ""
    Private strSchema As String = ""
    Private strFile As String = ""

    Public Overrides Property ConnectionString As String
        Get
            Return strConnection
        End Get
        Set(ByVal value As String)
            strConnection = value
            Dim builder As New DbConnectionStringBuilder With {.ConnectionString = value}
            If builder.ContainsKey("Schema") Then
                strSchema = InFolder(CStr(builder("Schema")))
                builder.Remove("Schema")
            End If
            strFile = InFolder(CStr(builder("Data Source")))
            builder("Data Source") = strFile
            Inner.ConnectionString = builder.ConnectionString
        End Set
    End Property

    Private Shared Function InFolder(ByVal strPath As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, strPath)
    End Function

    Public Overrides Sub Open()
        Dim blnNew As Boolean = Not File.Exists(strFile)
        Inner.Open()
        If blnNew AndAlso strSchema <> "" Then
            Using cmd As New SqliteCommand(File.ReadAllText(strSchema), Inner)
                cmd.ExecuteNonQuery()
            End Using
        End If
    End Sub

    Public Overrides Sub Close()
        Inner.Close()
    End Sub

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return Inner.State
        End Get
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return Inner.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Inner.DataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return Inner.ServerVersion
        End Get
    End Property

    Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
        Inner.ChangeDatabase(databaseName)
    End Sub

    Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
        Return Inner.BeginTransaction(isolationLevel)
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New DialectCommand With {.Connection = Me}
    End Function
End Class

Public Class DialectCommand
    Inherits DbCommand

    Private ReadOnly objInner As New SqliteCommand
    Private objConnection As DialectConnection

    Public Overrides Property CommandText As String
    Public Overrides Property CommandTimeout As Integer
    Public Overrides Property CommandType As CommandType
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource
    Protected Overrides Property DbTransaction As DbTransaction

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return objConnection
        End Get
        Set(ByVal value As DbConnection)
            objConnection = CType(value, DialectConnection)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return objInner.Parameters
        End Get
    End Property

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return objInner.CreateParameter()
    End Function

    ''' <summary>Hands the translated SQL on; parameters named without a prefix get ":".</summary>
    Private Function Prepared() As SqliteCommand
        objInner.Connection = objConnection.Inner
        objInner.Transaction = CType(DbTransaction, SqliteTransaction)
        objInner.CommandText = DialectFactory.Translate(CommandText)
        For Each p As SqliteParameter In objInner.Parameters
            If Not ":@$".Contains(p.ParameterName.Substring(0, 1)) Then p.ParameterName = ":" & p.ParameterName
        Next
        Return objInner
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Return Prepared().ExecuteReader(behavior)
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Return Prepared().ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Return Prepared().ExecuteScalar()
    End Function

    ''' <summary>
    ''' Prepare does nothing in this stub, whereas OleDb and Oracle commands prepare the statement
    ''' on the data source. Each Execute call still translates and runs the text.
    ''' </summary>
    Public Overrides Sub Prepare()
    End Sub

    Public Overrides Sub Cancel()
        objInner.Cancel()
    End Sub
End Class
