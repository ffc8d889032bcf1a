Imports System.IO
Imports BrateNo.DataAccess.Data

''' <summary>
''' A fresh database for a test: a new SQLite file in its own temp folder, made from the schema that
''' ships with the data-access part (the same BrateNoDatabase.CreateIfNew the program runs at its start).
''' </summary>
Public NotInheritable Class TestDatabase

    ''' <summary>Makes a new database file and returns its connection string.</summary>
    Public Shared Function Create() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim connectionString = "Data Source=" & Path.Combine(folder, "BrateNo.db")
        BrateNoDatabase.CreateIfNew(connectionString)
        Return connectionString
    End Function

    ''' <summary>Runs statements on the program's shared connection (modMain.SharedConnection).</summary>
    Public Shared Sub Execute(ParamArray statements As String())
        For Each statement In statements
            Using command = modMain.SharedConnection.CreateCommand()
                command.CommandText = statement
                command.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ''' <summary>The first value a query returns on the program's shared connection.</summary>
    Public Shared Function Scalar(ByVal sql As String) As Object
        Using command = modMain.SharedConnection.CreateCommand()
            command.CommandText = sql
            Return command.ExecuteScalar()
        End Using
    End Function

End Class
