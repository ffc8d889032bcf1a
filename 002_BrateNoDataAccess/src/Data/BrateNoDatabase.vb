Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports SqlServer

Namespace Data

    ''' <summary>
    ''' The one place a database file is made: the program at its start and the tests both call
    ''' CreateIfNew, which runs Schema.sql (shipped in this assembly) on a file that has no tables yet.
    ''' The public-site county and master databases and the vendor (PriteVik) database have sections
    ''' of their own in the script; their contexts make them when they first open a new file.
    ''' </summary>
    Public Module BrateNoDatabase

        ''' <summary>Points the database files at My.Settings.DataFolder when it names a folder.</summary>
        Public Sub UseDataFolderSetting()
            If Not String.IsNullOrEmpty(My.Settings.DataFolder) Then SqliteFiles.DataFolder = My.Settings.DataFolder
        End Sub

        ''' <summary>Creates the tables and first rows in the database the connection string names, if it has none yet.</summary>
        Public Sub CreateIfNew(connectionString As String)
            CreateIfNew(connectionString, Nothing)
        End Sub

        ''' <summary>
        ''' The same for the database that a section of Schema.sql makes ("iDocCounty", "IDocMaster",
        ''' "PriteVik"; Nothing for the main one).
        ''' </summary>
        Public Sub CreateIfNew(connectionString As String, database As String)
            UseDataFolderSetting()
            Using connection = SqliteFiles.OpenConnection(connectionString)
                CreateTablesIfNone(connection, database)
            End Using
        End Sub

        Friend Sub CreateTablesIfNone(connection As DbConnection, database As String)
            Using command = connection.CreateCommand()
                command.CommandText = "SELECT COUNT(*) FROM sqlite_master WHERE type = 'table'"
                If CLng(command.ExecuteScalar()) > 0 Then Return
                Using transaction = connection.BeginTransaction()
                    command.Transaction = transaction
                    command.CommandText = SchemaScript(database)
                    command.ExecuteNonQuery()
                    transaction.Commit()
                End Using
            End Using
        End Sub

        ''' <summary>Creates the main database (My.Settings.PrimaryConnectionString) if it is new.</summary>
        Public Sub CreateIfNew()
            CreateIfNew(My.Settings.PrimaryConnectionString)
        End Sub

        ' The main section runs up to the first "-- database: <name>" line; each named section up to the next.
        Private Function SchemaScript(database As String) As String
            Dim script As String
            Using stream = GetType(BrateNoDatabase).Assembly.GetManifestResourceStream("BrateNo.DataAccess.Schema.sql")
                Using reader As New StreamReader(stream)
                    script = reader.ReadToEnd()
                End Using
            End Using
            Dim sections = Regex.Split(script, "^-- database: (\w+)\s*$", RegexOptions.Multiline)
            If String.IsNullOrEmpty(database) Then Return sections(0)
            For i = 1 To sections.Length - 2 Step 2
                If String.Equals(sections(i), database, StringComparison.OrdinalIgnoreCase) Then Return sections(i + 1)
            Next
            Throw New ArgumentException("Schema.sql has no section for the database " & database, NameOf(database))
        End Function

    End Module

End Namespace
