' Stands in for the SQL Server instance: each database the program names is a SQLite file in one
' data folder. A SQL Server-style connection string ("Data Source=server;Initial Catalog=BrateNo;
' Integrated Security=True") maps to "<data folder>/BrateNo.db"; a string that already names a file
' ("Data Source=/path/x.db" or "Data Source=|DataDirectory|/x.db") is kept. |DataDirectory| is the
' data folder. A bare name (EF's convention for a context made without a connection string) is a
' database of that name, as SQL Server's connection factory takes it.
Imports System.Data.Common
Imports System.Data.Entity.Infrastructure
Imports System.Data.SQLite
Imports System.IO

Public Module SqliteFiles

    Private _dataFolder As String

    ''' <summary>The folder that holds the database files; by default BrateNo under the user's local application data.</summary>
    Public Property DataFolder As String
        Get
            If String.IsNullOrEmpty(_dataFolder) Then
                SqliteFiles.DataFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "BrateNo")
            End If
            Return _dataFolder
        End Get
        Set(value As String)
            _dataFolder = value
            AppDomain.CurrentDomain.SetData("DataDirectory", value)
        End Set
    End Property

    ''' <summary>The SQLite connection string for a SQL Server-style or SQLite connection string.</summary>
    Public Function ToSqliteConnectionString(connectionString As String) As String
        If Not connectionString.Contains("=") Then connectionString = "Initial Catalog=" & connectionString
        Dim given As New DbConnectionStringBuilder()
        given.ConnectionString = connectionString
        Dim catalog As Object = Nothing
        Dim file As String
        If given.TryGetValue("Initial Catalog", catalog) OrElse given.TryGetValue("Database", catalog) Then
            file = Path.Combine(DataFolder, catalog.ToString() & ".db")
        Else
            Dim source As Object = Nothing
            given.TryGetValue("Data Source", source)
            file = Convert.ToString(source).Replace("|DataDirectory|", DataFolder)
        End If
        Dim folder = Path.GetDirectoryName(Path.GetFullPath(file))
        If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
        ' A SQLite file takes one writer at a time, so a connection does not join an ambient
        ' TransactionScope (SQL Server's connections would share it): the DAL's several connections
        ' inside one scope then don't lock each other out, and each commits as it runs.
        Dim result As New SQLiteConnectionStringBuilder() With {.DataSource = file, .Enlist = False}
        Return result.ConnectionString
    End Function

    ''' <summary>Opens the SQLite file a connection string names, with the T-SQL functions registered.</summary>
    Public Function OpenConnection(connectionString As String) As SQLiteConnection
        Return TSql.OpenConnection(ToSqliteConnectionString(connectionString))
    End Function

    ' SQL Server's connections write side by side, each locking only what it writes: the program
    ' opens a transaction on one connection and, before it commits, writes through another (a
    ' service's data context, a log entry). A SQLite file takes one writer at a time, so the second
    ' would wait on the first until "database is locked". So while a connection of this thread holds
    ' an open transaction, the other connections of this thread to the same file run their commands
    ' on it, and a transaction they begin is a savepoint in its transaction (committed with it).
    <ThreadStatic> Private _holders As List(Of SQLiteConnection)

    ''' <summary>A connection the stand-ins open: it can hold a transaction begun inside its own (a savepoint).</summary>
    Friend Sub AllowNestedTransactions(connection As SQLiteConnection)
        connection.Flags = connection.Flags Or SQLiteConnectionFlags.AllowNestedTransactions
    End Sub

    Private Function HoldsTransaction(connection As SQLiteConnection) As Boolean
        Try
            Return connection.State = ConnectionState.Open AndAlso Not connection.AutoCommit
        Catch ex As ObjectDisposedException
            Return False
        End Try
    End Function

    ''' <summary>The connection of this thread holding an open transaction on the connection's file (the connection itself first), or Nothing.</summary>
    Private Function Holder(connection As SQLiteConnection) As SQLiteConnection
        If _holders Is Nothing OrElse connection Is Nothing OrElse connection.State <> ConnectionState.Open Then Return Nothing
        _holders.RemoveAll(Function(c) Not HoldsTransaction(c))
        If _holders.Contains(connection) Then Return connection
        Return _holders.FirstOrDefault(Function(c) c.FileName = connection.FileName)
    End Function

    ''' <summary>Begins a transaction on the connection, or a savepoint in the one another connection of this thread holds on its file.</summary>
    Public Function BeginTransaction(connection As SQLiteConnection, isolationLevel As IsolationLevel) As SQLiteTransaction
        Dim onto = If(Holder(connection), connection)
        Dim transaction = onto.BeginTransaction(isolationLevel)
        If _holders Is Nothing Then _holders = New List(Of SQLiteConnection)
        If Not _holders.Contains(onto) Then _holders.Add(onto)
        Return transaction
    End Function

    ''' <summary>
    ''' Rolls back the transaction a connection holds as it closes, as SQL Server does: a command of
    ''' another connection that ran on it and was never disposed would keep it, and the file locked.
    ''' </summary>
    Friend Sub RollBackOnClose(connection As SQLiteConnection)
        If Not HoldsTransaction(connection) Then Return
        Using rollback = connection.CreateCommand()
            rollback.CommandText = "ROLLBACK"
            rollback.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Puts a command of the connection on the connection it runs on: its transaction's, else the one holding a transaction on its file, else its own.</summary>
    Friend Sub RunOn(command As SQLiteCommand, connection As SQLiteConnection, transaction As SQLiteTransaction)
        If transaction IsNot Nothing AndAlso transaction.Connection Is Nothing Then transaction = Nothing ' committed or rolled back
        Dim onto = If(transaction IsNot Nothing, transaction.Connection, If(Holder(connection), connection))
        If onto IsNot command.Connection Then
            command.Transaction = Nothing
            command.Connection = onto
        End If
        If command.Transaction IsNot transaction Then command.Transaction = transaction
    End Sub

End Module

''' <summary>EF's connection factory for contexts built from a connection string (in place of SqlConnectionFactory).</summary>
Public Class SqliteConnectionFactory
    Implements IDbConnectionFactory

    Public Function CreateConnection(nameOrConnectionString As String) As DbConnection Implements IDbConnectionFactory.CreateConnection
        Return New TsqlConnection(ToSqliteConnectionString(nameOrConnectionString))
    End Function

End Class
