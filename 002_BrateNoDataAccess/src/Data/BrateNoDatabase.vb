Imports System.IO
Imports SqlServer

Namespace Data

    ''' <summary>
    ''' The one place a database file is made: the program at its start and the tests both call
    ''' CreateIfNew, which runs Schema.sql (shipped in this assembly) on a file that has no tables yet.
    ''' </summary>
    Public Module BrateNoDatabase

        ''' <summary>Points the database files at My.Settings.DataFolder when it names a folder.</summary>
        Public Sub UseDataFolderSetting()
            If Not String.IsNullOrEmpty(My.Settings.DataFolder) Then SqliteFiles.DataFolder = My.Settings.DataFolder
        End Sub

        ''' <summary>Creates the tables and first rows in the database the connection string names, if it has none yet.</summary>
        Public Sub CreateIfNew(connectionString As String)
            UseDataFolderSetting()
            Using connection = SqliteFiles.OpenConnection(connectionString)
                Using command = connection.CreateCommand()
                    command.CommandText = "SELECT COUNT(*) FROM sqlite_master WHERE type = 'table'"
                    If CLng(command.ExecuteScalar()) > 0 Then Return
                    Using transaction = connection.BeginTransaction()
                        command.Transaction = transaction
                        command.CommandText = SchemaScript()
                        command.ExecuteNonQuery()
                        transaction.Commit()
                    End Using
                End Using
            End Using
        End Sub

        ''' <summary>Creates the main database (My.Settings.PrimaryConnectionString) if it is new.</summary>
        Public Sub CreateIfNew()
            CreateIfNew(My.Settings.PrimaryConnectionString)
        End Sub

        Private Function SchemaScript() As String
            Using stream = GetType(BrateNoDatabase).Assembly.GetManifestResourceStream("BrateNo.DataAccess.Schema.sql")
                Using reader As New StreamReader(stream)
                    Return reader.ReadToEnd()
                End Using
            End Using
        End Function

    End Module

End Namespace
