' Stands in for System.Data.SqlClient.SqlConnection (Mono's SqlClient needs a SQL Server): the
' program's SqlClient code reaches the SQLite database of the SQL Server stand-in (stubs/SqlServer),
' the same file its OleDb and LINQ to SQL code reach. The connection string ("Data Source=server;
' Initial Catalog=BrateNo;...", also the OLE DB one the program's settings hold) names the database
' file by its catalog; as on SQL Server, a database that does not exist cannot be opened. Linked as
' source into the projects that use it.
Imports System.Data.Common
Imports System.Data.SQLite

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlConnection
        Inherits DbConnection
        Implements SqlServer.IHandOnConnection

        Private _connectionString As String = String.Empty
        Friend Inner As SQLiteConnection

        Private ReadOnly Property SqliteConnection As SQLiteConnection Implements SqlServer.IHandOnConnection.SqliteConnection
            Get
                Return Inner
            End Get
        End Property

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = value
            End Set
        End Property

        Private Function _Part(ByVal key As String) As String
            Dim csb As New DbConnectionStringBuilder With {.ConnectionString = _connectionString}
            Dim value As Object = Nothing
            Return If(csb.TryGetValue(key, value), value.ToString(), String.Empty)
        End Function

        Public Overrides ReadOnly Property Database As String
            Get
                Return _Part("Initial Catalog")
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return _Part("Data Source")
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return If(Inner Is Nothing, String.Empty, Inner.ServerVersion)
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As New SQLiteConnectionStringBuilder(SqlServer.SqliteFiles.ToSqliteConnectionString(_connectionString))
            file.FailIfMissing = True
            Inner = SqlServer.TSql.OpenConnection(file.ConnectionString)
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then
                Inner.Dispose()
                Inner = Nothing
            End If
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Dim csb As New DbConnectionStringBuilder With {.ConnectionString = _connectionString}
            csb("Initial Catalog") = databaseName
            _connectionString = csb.ConnectionString
            If Inner IsNot Nothing Then
                Close()
                Open()
            End If
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction(isolationLevel)
        End Function

        Public Shadows Function CreateCommand() As SqlCommand
            Return New SqlCommand With {.Connection = Me}
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
