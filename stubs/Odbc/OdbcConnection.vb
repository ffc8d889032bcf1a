' Stands in for System.Data.Odbc.OdbcConnection with the Microsoft Text driver behind it
' ("Driver={Microsoft Text-Treiber (*.txt; *.csv)};dbq=<folder>"): each text file of the folder is
' a table. A file is read when a query first names it, laid out as the folder's Schema.ini says
' (Format=Delimited(x), CSVDelimited or TabDelimited; ColNameHeader; ColN=Name Type) or, without a
' section for it, as comma-separated text with a header row; its rows go into an in-memory SQLite
' table of the same name, where the query runs. Empty fields read as NULL, as the driver gives
' them. With the dBase driver ("Driver={Microsoft dBase Driver (*.dbf)};DefaultDir=<folder>") each
' .dbf file of the folder is a table, read from its header's field list and fixed-width records
' (deleted records left out). Linked as source into the projects that use it.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.System.Data.Odbc

    Public NotInheritable Class OdbcConnection
        Inherits SqlServer.HandOnConnection

        Private ReadOnly _loaded As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
            MyBase.New(String.Empty)
        End Sub

        Public Sub New(ByVal connectionString As String)
            MyBase.New(connectionString)
        End Sub

        ''' <summary>The folder that holds the text files (dbq, or DefaultDir).</summary>
        Public Overrides ReadOnly Property Database As String
            Get
                Dim csb As New DbConnectionStringBuilder(True) With {.ConnectionString = ConnectionString}
                Dim value As Object = Nothing
                If csb.TryGetValue("dbq", value) OrElse csb.TryGetValue("DefaultDir", value) Then Return value.ToString()
                Return String.Empty
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Database
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "Text"
            End Get
        End Property

        Protected Overrides Function OpenSqlite() As SQLiteConnection
            If Not Directory.Exists(Database) Then Throw New OdbcException("The text folder " & Database & " does not exist.")
            Dim tables As New SQLiteConnection("Data Source=:memory:")
            tables.Open()
            _loaded.Clear()
            Return tables
        End Function

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException("A text folder has one database.")
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException("The text driver has no transactions.")
        End Function

        Public Shadows Function CreateCommand() As OdbcCommand
            Return New OdbcCommand(String.Empty, Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        ''' <summary>Reads the text file into its table, once per connection.</summary>
        Friend Sub LoadFile(ByVal fileName As String)
            If _loaded.Contains(fileName) Then Return
            If ConnectionString.IndexOf("dBase", StringComparison.OrdinalIgnoreCase) >= 0 Then
                _LoadDbf(fileName)
                Return
            End If
            Dim path = IO.Path.Combine(Database, fileName.Replace("#"c, "."c))
            If Not File.Exists(path) Then Throw New OdbcException("The text file " & path & " does not exist.")

            Dim delimiter As String = ","
            Dim header As Boolean = True
            Dim columns As New SortedDictionary(Of Integer, String)
            Dim schema = _SchemaSection(IO.Path.GetFileName(path))
            If schema IsNot Nothing Then
                Dim format As String = Nothing
                If schema.TryGetValue("Format", format) Then
                    Dim m = Regex.Match(format, "^Delimited\((.)\)$", RegexOptions.IgnoreCase)
                    If m.Success Then
                        delimiter = m.Groups(1).Value
                    ElseIf format.Equals("TabDelimited", StringComparison.OrdinalIgnoreCase) Then
                        delimiter = vbTab
                    End If
                End If
                Dim colNameHeader As String = Nothing
                If schema.TryGetValue("ColNameHeader", colNameHeader) Then header = colNameHeader.Trim().Equals("True", StringComparison.OrdinalIgnoreCase)
                For Each entry In schema
                    Dim m = Regex.Match(entry.Key, "^Col(\d+)$", RegexOptions.IgnoreCase)
                    If m.Success Then columns(CInt(m.Groups(1).Value)) = entry.Value.Trim().Split(" "c)(0)
                Next
            End If

            Dim lines = File.ReadAllLines(path).Where(Function(l) l.Length > 0).ToList()
            Dim names As List(Of String)
            If header AndAlso lines.Count > 0 Then
                Dim headerNames = lines(0).Split({delimiter}, StringSplitOptions.None)
                names = If(columns.Count > 0, columns.Values.ToList(), headerNames.ToList())
                lines.RemoveAt(0)
            Else
                names = columns.Values.ToList()
            End If
            If names.Count = 0 AndAlso lines.Count > 0 Then
                names = Enumerable.Range(1, lines(0).Split({delimiter}, StringSplitOptions.None).Length).Select(Function(i) "F" & i).ToList()
            End If

            _CreateTable(fileName, names, lines.Select(Function(line) line.Split({delimiter}, StringSplitOptions.None)))
        End Sub

        ''' <summary>Reads a dBase table (fileName.dbf) into its table, once per connection.</summary>
        Private Sub _LoadDbf(ByVal fileName As String)
            Dim path = Directory.GetFiles(Database).FirstOrDefault(Function(f) IO.Path.GetFileName(f).Equals(fileName & ".dbf", StringComparison.OrdinalIgnoreCase))
            If path Is Nothing Then Throw New OdbcException("The dBase table " & fileName & " does not exist in " & Database & ".")
            Dim data = File.ReadAllBytes(path)
            Dim count = BitConverter.ToInt32(data, 4)
            Dim headerLength = BitConverter.ToInt16(data, 8)
            Dim recordLength = BitConverter.ToInt16(data, 10)
            Dim names As New List(Of String)
            Dim widths As New List(Of Integer)
            Dim at = 32
            While at < headerLength - 1 AndAlso data(at) <> &HD
                names.Add(Text.Encoding.ASCII.GetString(data, at, 11).Split(ChrW(0))(0))
                widths.Add(data(at + 16))
                at += 32
            End While
            Dim rows As New List(Of String())
            For record = 0 To count - 1
                Dim start = headerLength + record * recordLength
                If data(start) = AscW("*"c) Then Continue For
                Dim fields(names.Count - 1) As String
                Dim offset = start + 1
                For i = 0 To names.Count - 1
                    fields(i) = Text.Encoding.Default.GetString(data, offset, widths(i))
                    offset += widths(i)
                Next
                rows.Add(fields)
            Next
            _CreateTable(fileName, names, rows)
        End Sub

        ' Makes the file's table and fills it with its rows (fields trimmed, an empty field NULL).
        Private Sub _CreateTable(ByVal fileName As String, ByVal names As List(Of String), ByVal rows As IEnumerable(Of String()))
            Using command = Inner.CreateCommand()
                command.CommandText = "CREATE TABLE [" & fileName & "] (" & String.Join(", ", names.Select(Function(n) "[" & n & "] TEXT")) & ")"
                command.ExecuteNonQuery()
                command.CommandText = "INSERT INTO [" & fileName & "] VALUES (" & String.Join(", ", names.Select(Function(n) "?")) & ")"
                Using transaction = Inner.BeginTransaction()
                    command.Transaction = transaction
                    For Each fields In rows
                        command.Parameters.Clear()
                        For i = 0 To names.Count - 1
                            Dim value As String = If(i < fields.Length, fields(i).Trim(), String.Empty)
                            command.Parameters.Add(New SQLiteParameter With {.Value = If(value.Length = 0, CObj(DBNull.Value), value)})
                        Next
                        command.ExecuteNonQuery()
                    Next
                    transaction.Commit()
                End Using
            End Using
            _loaded.Add(fileName)
        End Sub

        ' The Schema.ini section that describes the file, or Nothing.
        Private Function _SchemaSection(ByVal fileName As String) As Dictionary(Of String, String)
            Dim iniPath = IO.Path.Combine(Database, "Schema.ini")
            If Not File.Exists(iniPath) Then Return Nothing
            Dim section As Dictionary(Of String, String) = Nothing
            For Each line In File.ReadAllLines(iniPath)
                Dim text = line.Trim()
                If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                    If section IsNot Nothing Then Exit For
                    If text.Substring(1, text.Length - 2).Equals(fileName, StringComparison.OrdinalIgnoreCase) Then
                        section = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    End If
                ElseIf section IsNot Nothing AndAlso text.Contains("=") Then
                    Dim at = text.IndexOf("="c)
                    section(text.Substring(0, at).Trim()) = text.Substring(at + 1).Trim()
                End If
            Next
            Return section
        End Function
    End Class

    ''' <summary>An error the text driver reports.</summary>
    Public NotInheritable Class OdbcException
        Inherits DbException

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
