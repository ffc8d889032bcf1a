' Part of the stand-ins for System.Data.OleDb, System.Data.SqlClient and System.Data.Odbc: the SQLite
' connection behind a stand-in connection. The stand-ins are linked as source into each project that
' uses them, so a command of one project can be handed a connection made in another (008 hands its
' connection to 003's Exporter); the command finds the SQLite connection through IHandOnConnection.
' HandOnConnection holds what the stand-in connections share: the connection string, opening the
' SQLite file it names (a stand-in may open otherwise), state and closing.
Imports System.Data.Common
Imports System.Data.SQLite

Public Interface IHandOnConnection
    ReadOnly Property SqliteConnection As SQLiteConnection
End Interface

Public MustInherit Class HandOnConnection
    Inherits DbConnection
    Implements IHandOnConnection

    Private _connectionString As String = String.Empty
    Protected Inner As SQLiteConnection

    Protected Sub New(ByVal connectionString As String)
        _connectionString = connectionString
    End Sub

    Private ReadOnly Property SqliteConnection As SQLiteConnection Implements IHandOnConnection.SqliteConnection
        Get
            Return Inner
        End Get
    End Property

    Public Overrides Property ConnectionString As String
        Get
            Return _connectionString
        End Get
        Set(value As String)
            _connectionString = value
        End Set
    End Property

    ''' <summary>A part of the connection string, or an empty string.</summary>
    Protected Function Part(ByVal key As String) As String
        Dim csb As New DbConnectionStringBuilder With {.ConnectionString = _connectionString}
        Dim value As Object = Nothing
        Return If(csb.TryGetValue(key, value), value.ToString(), String.Empty)
    End Function

    Public Overrides ReadOnly Property Database As String
        Get
            Return Part("Initial Catalog")
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Part("Data Source")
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
        Inner = OpenSqlite()
    End Sub

    ''' <summary>The open SQLite connection behind this one: by default the SQLite file the connection string names.</summary>
    Protected Overridable Function OpenSqlite() As SQLiteConnection
        Return SqliteFiles.OpenConnection(_connectionString)
    End Function

    Public Overrides Sub Close()
        If Inner IsNot Nothing Then
            RollBackOnClose(Inner)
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

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Close()
        MyBase.Dispose(disposing)
    End Sub
End Class
