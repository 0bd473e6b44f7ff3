' A stand-in for the Access engine behind OLE DB (System.Data.OleDb), which Mono does not implement:
' only the members that InitialCode calls, doing the work with SQLite through Mono.Data.Sqlite.
' The Data Source file is a SQLite database (made from src/drameLioPlusDB.sql). "EXECUTE name" runs
' the saved query of that name, which the file keeps in its table SavedQueries as an Access file
' keeps its queries, and binds the command's parameters to it by position (:p1, :p2, ...), as the
' OLE DB provider does.
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Enum OleDbType
        [Integer] = 3
        [Date] = 7
        VarChar = 200
    End Enum

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property OleDbType As OleDbType
        Public Property Size As Integer
        Public Property Value As Object
    End Class

    Public Class OleDbConnection
        Private ReadOnly strConnectionString As String
        Friend SqliteConnection As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            strConnectionString = connectionString
        End Sub

        ''' <summary>
        ''' Opens the Data Source file, which must exist; the provider it names is the engine this
        ''' stands in for. An empty connection string throws here, as OLE DB's Open does.
        ''' </summary>
        Public Sub Open()
            Dim objSettings As New Common.DbConnectionStringBuilder()
            objSettings.ConnectionString = strConnectionString
            Dim objSqliteSettings As New SqliteConnectionStringBuilder()
            objSqliteSettings.DataSource = CStr(objSettings("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            objSqliteSettings.FailIfMissing = True
            SqliteConnection = New SqliteConnection(objSqliteSettings.ConnectionString)
            SqliteConnection.Open()
        End Sub

        Public Sub Close()
            SqliteConnection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New List(Of OleDbParameter)

        Public Function ExecuteNonQuery() As Integer
            Return SavedQuery().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(SavedQuery().ExecuteReader())
        End Function

        ''' <summary>
        ''' "EXECUTE name": the saved query of that name, with the parameters bound in the order
        ''' they were added.
        ''' </summary>
        Private Function SavedQuery() As SqliteCommand
            Dim strName As String = CommandText.Substring("EXECUTE ".Length).Trim()
            Dim objLookup As New SqliteCommand("SELECT Definition FROM SavedQueries WHERE Name = :name", Connection.SqliteConnection)
            objLookup.Parameters.Add(New SqliteParameter(":name", strName))
            Dim strDefinition As String = TryCast(objLookup.ExecuteScalar(), String)
            If strDefinition Is Nothing Then
                Throw New InvalidOperationException("The saved query " & strName & " was not found.")
            End If
            Dim objCommand As New SqliteCommand(strDefinition, Connection.SqliteConnection)
            For i As Integer = 0 To Parameters.Count - 1
                objCommand.Parameters.Add(New SqliteParameter(":p" & (i + 1), Parameters(i).Value))
            Next
            Return objCommand
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly objReader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            objReader = reader
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return objReader.HasRows
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return objReader.FieldCount
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return objReader(name)
            End Get
        End Property

        Public Function Read() As Boolean
            Return objReader.Read()
        End Function

        Public Sub Close()
            objReader.Close()
        End Sub
    End Class

End Namespace
