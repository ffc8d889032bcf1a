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

End Module

''' <summary>EF's connection factory for contexts built from a connection string (in place of SqlConnectionFactory).</summary>
Public Class SqliteConnectionFactory
    Implements IDbConnectionFactory

    Public Function CreateConnection(nameOrConnectionString As String) As DbConnection Implements IDbConnectionFactory.CreateConnection
        Return New TsqlConnection(ToSqliteConnectionString(nameOrConnectionString))
    End Function

End Class
