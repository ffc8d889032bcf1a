Imports System.IO
Imports BrateNo.DataAccess.Data
Imports Xunit

''' <summary>
''' A fresh database for a test: a new SQLite file in its own temp folder, made from the schema that
''' ships with the data-access part (the same BrateNoDatabase.CreateIfNew the program runs at its start).
''' A module, so each test class reaches its helpers by their names.
''' </summary>
Public Module TestDatabase

    ''' <summary>Makes a new database file and returns its connection string.</summary>
    Public Function Create() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim connectionString = "Data Source=" & Path.Combine(folder, "BrateNo.db")
        BrateNoDatabase.CreateIfNew(connectionString)
        Return connectionString
    End Function

    ''' <summary>Makes a fresh database and selects it as the login does.</summary>
    Public Sub SelectFreshDatabase()
        SelectDatabase(Create())
    End Sub

    ''' <summary>Selects the database of the connection string (one Create made) as the login does.</summary>
    Public Sub SelectDatabase(connectionString As String)
        Dim file As String = New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}("Data Source").ToString()
        SqlServer.SqliteFiles.DataFolder = Path.GetDirectoryName(file)
        Assert.True(modMain.SetDatabase("(local)", "BrateNo"))
    End Sub

    ''' <summary>Runs statements on the program's shared connection (modMain.SharedConnection).</summary>
    Public Sub Execute(ParamArray statements As String())
        For Each statement In statements
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = statement
                command.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>The first value a query returns on the program's shared connection.</summary>
    Public Function Scalar(ByVal sql As String) As Object
        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = sql
            Return command.ExecuteScalar()
        End Using
    End Function

End Module
