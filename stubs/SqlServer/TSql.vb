' Stands in for SQL Server's T-SQL dialect: the built-ins and spellings that the program's own SQL
' uses, handed to SQLite. Functions SQLite can run as they are (GETDATE, GETUTCDATE, LEN, CHARINDEX, RIGHT, DATALENGTH) are
' registered on every SQLite connection; what SQLite cannot parse is rewritten, token by token, so
' bracketed names are never touched, and string literals only where they hold a date as culture text.
Imports System.Data.SQLite
Imports System.Text
Imports System.Text.RegularExpressions

Public Module TSql

    Private _registered As Boolean

    ''' <summary>Registers the T-SQL functions for every SQLite connection opened after this call.</summary>
    Public Sub RegisterFunctions()
        If _registered Then Return
        _registered = True
        SQLiteFunction.RegisterFunction(GetType(GetDateFunction))
        SQLiteFunction.RegisterFunction(GetType(GetUtcDateFunction))
        SQLiteFunction.RegisterFunction(GetType(LenFunction))
        SQLiteFunction.RegisterFunction(GetType(CharIndexFunction))
        SQLiteFunction.RegisterFunction(GetType(RightFunction))
        SQLiteFunction.RegisterFunction(GetType(DataLengthFunction))
    End Sub

    ''' <summary>Opens a SQLite connection with the T-SQL functions registered.</summary>
    Public Function OpenConnection(connectionString As String) As SQLiteConnection
        RegisterFunctions()
        Dim connection As New SQLiteConnection(connectionString)
        AllowNestedTransactions(connection)
        connection.Open()
        Return connection
    End Function

    ' GETDATE(): local time, written the way the provider stores datetime columns.
    <SQLiteFunction(Name:="GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Private Class GetDateFunction
        Inherits SQLiteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss.fff")
        End Function
    End Class

    <SQLiteFunction(Name:="GETUTCDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Private Class GetUtcDateFunction
        Inherits SQLiteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            Return Date.UtcNow.ToString("yyyy-MM-dd HH:mm:ss.fff")
        End Function
    End Class

    ' LEN(x): the length without trailing spaces, as SQL Server counts it.
    <SQLiteFunction(Name:="LEN", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Private Class LenFunction
        Inherits SQLiteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return Convert.ToString(args(0)).TrimEnd(" "c).Length
        End Function
    End Class

    ' CHARINDEX(find, text): the 1-based place of find in text, 0 when it is not there; the match
    ' ignores case, as SQL Server's default collation does.
    <SQLiteFunction(Name:="CHARINDEX", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Private Class CharIndexFunction
        Inherits SQLiteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull OrElse args(1) Is Nothing OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
            Return Convert.ToString(args(1)).IndexOf(Convert.ToString(args(0)), StringComparison.OrdinalIgnoreCase) + 1
        End Function
    End Class

    ' DATALENGTH(x): the bytes a value takes, text as SQL Server's nvarchar holds it (two a
    ' character); LINQ to SQL halves it when it asks whether a string is empty (String.IndexOf).
    <SQLiteFunction(Name:="DATALENGTH", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Private Class DataLengthFunction
        Inherits SQLiteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            If TypeOf args(0) Is Byte() Then Return DirectCast(args(0), Byte()).Length
            Return Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture).Length * 2
        End Function
    End Class

    ' RIGHT(text, n): the last n characters of the text, all of it when it is shorter.
    <SQLiteFunction(Name:="RIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Private Class RightFunction
        Inherits SQLiteFunction
        Public Overrides Function Invoke(args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull OrElse args(1) Is Nothing OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
            Dim text = Convert.ToString(args(0))
            Dim count = Math.Max(0, Convert.ToInt32(args(1)))
            Return If(count >= text.Length, text, text.Substring(text.Length - count))
        End Function
    End Class

#Region "Dates"

    ' SQL Server turns a date written as text in the workstation's culture ('3/4/2024 9:30:00 AM')
    ' into a datetime; SQLite keeps the text, which then neither sorts nor reads back as a date.
    ' Such text goes in the way the provider stores datetime columns.
    Private Function CultureDateFormats() As String()
        Dim f = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
        Return {f.ShortDatePattern, f.ShortDatePattern & " " & f.LongTimePattern, f.ShortDatePattern & " " & f.ShortTimePattern,
                f.ShortDatePattern & " H:mm:ss", f.ShortDatePattern & " h:mm:ss tt"}
    End Function

    Private Function IsCultureDate(text As String, ByRef value As Date) As Boolean
        Return text.Length >= 6 AndAlso Char.IsDigit(text(0)) AndAlso
            Date.TryParseExact(text.Trim(), CultureDateFormats(), Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.AllowWhiteSpaces, value)
    End Function

    Private Function StoredDate(value As Date) As String
        Return value.ToString(If(value.Millisecond = 0, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff"), Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>A parameter's value as it is stored: a date given as culture text becomes a date.</summary>
    Public Function StoreValue(value As Object) As Object
        Dim text = TryCast(value, String)
        Dim dateValue As Date
        If text IsNot Nothing AndAlso IsCultureDate(text, dateValue) Then Return dateValue
        Return value
    End Function

#End Region

#Region "Rewrite"

    Private ReadOnly TokenPattern As New Regex(
        "(?<s>[Nn]?'(?:[^']|'')*')|(?<c>--[^\n]*|/\*.*?\*/)|(?<b>\[[^\]]*\])|(?<q>""[^""]*"")|(?<w>@@\w+|[@#:$]?[A-Za-z_][\w$]*)|(?<n>0[xX][0-9A-Fa-f]+|\d+(?:\.\d+)?(?:[eE][+-]?\d+)?)|(?<sp>\s+)|(?<p>.)",
        RegexOptions.Singleline Or RegexOptions.Compiled)

    Private Class Token
        Public Text As String
        Public Kind As String
        Public ReadOnly Property Upper As String
            Get
                Return Text.ToUpperInvariant()
            End Get
        End Property
        Public Sub New(text As String, kind As String)
            Me.Text = text
            Me.Kind = kind
        End Sub
    End Class

    ''' <summary>Rewrites T-SQL text into SQL that SQLite runs with the same meaning.</summary>
    Public Function Rewrite(sql As String) As String
        If String.IsNullOrEmpty(sql) Then Return sql
        Dim statements As New List(Of String)
        For Each statement In SplitStatements(Tokenize(sql))
            Dim text = RewriteStatement(statement)
            If text IsNot Nothing AndAlso text.Trim().Length > 0 Then statements.Add(text.Trim())
        Next
        ' A batch that only switched SQL Server settings still has to be a statement.
        If statements.Count = 0 Then Return "SELECT 0"
        Return String.Join("; ", statements)
    End Function

    Private Function Tokenize(sql As String) As List(Of Token)
        Dim tokens As New List(Of Token)
        For Each m As Match In TokenPattern.Matches(sql)
            For Each kind In {"s", "c", "b", "q", "w", "n", "sp", "p"}
                If m.Groups(kind).Success Then
                    ' T-SQL ends a number where a word starts ("PartyID <> 3Order by"): SQLite needs the space.
                    ' (1E5 and 0x1F are numbers, each read whole.)
                    If kind = "w" AndAlso tokens.Count > 0 AndAlso tokens(tokens.Count - 1).Kind = "n" Then tokens.Add(New Token(" ", "sp"))
                    If kind <> "c" Then tokens.Add(New Token(m.Value, kind))
                    Exit For
                End If
            Next
        Next
        Return tokens
    End Function

    Private Function SplitStatements(tokens As List(Of Token)) As List(Of List(Of Token))
        Dim result As New List(Of List(Of Token))
        Dim current As New List(Of Token)
        Dim depth = 0
        For Each t In tokens
            If t.Text = "(" Then depth += 1
            If t.Text = ")" Then depth -= 1
            If t.Text = ";" AndAlso depth = 0 Then
                result.Add(current)
                current = New List(Of Token)
            ElseIf depth = 0 AndAlso t.Kind = "w" AndAlso t.Upper = "SELECT" AndAlso (EndsInsertValues(current) OrElse IsUpdate(current)) Then
                ' T-SQL needs no ";" between statements: LINQ to SQL sends an insert's VALUES (...)
                ' and then the SELECT that reads the new identity, or an update and then the SELECT
                ' that reads the columns the database makes.
                result.Add(current)
                current = New List(Of Token) From {t}
            Else
                current.Add(t)
            End If
        Next
        result.Add(current)
        Return result
    End Function

    Private Function IsUpdate(statement As List(Of Token)) As Boolean
        Dim w = Words(statement)
        Return w.Count > 0 AndAlso w(0).Upper = "UPDATE"
    End Function

    Private Function EndsInsertValues(statement As List(Of Token)) As Boolean
        Dim w = Words(statement)
        Return w.Count > 0 AndAlso w(0).Upper = "INSERT" AndAlso w(w.Count - 1).Text = ")" AndAlso
            w.Any(Function(x) x.Kind = "w" AndAlso x.Upper = "VALUES")
    End Function

    Private Function Words(tokens As List(Of Token)) As List(Of Token)
        Return tokens.Where(Function(t) t.Kind <> "sp").ToList()
    End Function

    Private Function Unbracket(name As String) As String
        Return name.Trim("["c, "]"c, """"c)
    End Function

    Private Function RewriteStatement(statement As List(Of Token)) As String
        Dim w = Words(statement)
        If w.Count = 0 Then Return Nothing
        Dim first = w(0).Upper
        ' Settings and identity bookkeeping that SQLite has no need of: SQLite accepts explicit values
        ' in an INTEGER PRIMARY KEY column at any time, and with no AUTOINCREMENT an emptied table
        ' numbers from 1 again, as DBCC CHECKIDENT(..., RESEED, 0) asks.
        If first = "SET" AndAlso w.Count > 1 AndAlso {"IDENTITY_INSERT", "NOCOUNT", "ANSI_NULLS", "QUOTED_IDENTIFIER"}.Contains(w(1).Upper) Then Return Nothing
        If first = "DBCC" AndAlso w.Count > 1 AndAlso w(1).Upper = "CHECKIDENT" Then Return Nothing
        If first = "IF" Then Return RewriteIfExists(statement)
        ' Constraints cannot be altered in SQLite; the schema declares no enforced foreign keys.
        If first = "ALTER" AndAlso w.Any(Function(t) t.Upper = "CONSTRAINT") Then Return Nothing
        ' ALTER TABLE ... ALTER COLUMN changes a column's type or length; SQLite keeps any length in
        ' a column, so there is nothing to change.
        If first = "ALTER" AndAlso Enumerable.Range(1, Math.Max(w.Count - 2, 0)).Any(Function(k) w(k).Upper = "ALTER" AndAlso w(k + 1).Upper = "COLUMN") Then Return Nothing
        If first = "TRUNCATE" AndAlso w.Count > 2 Then
            statement = New List(Of Token) From {New Token("DELETE FROM ", "w")}
            statement.AddRange(w.Skip(2))
        End If

        Dim tokens = RewriteTokens(statement)
        RewriteEmptyNumbers(Words(tokens))
        Dim text = String.Concat(tokens.Select(Function(t) t.Text))
        Return RewriteUpdatableCte(text)
    End Function

    ' SQL Server stores '' written to a money, integer, float or bit column as 0; SQLite keeps the
    ' text, which then reads back as no number. An '' that an INSERT's VALUES or an UPDATE's SET
    ' writes to a column becomes 0 where the table declares the column such a number.
    Private Sub RewriteEmptyNumbers(w As List(Of Token))
        If w.Count < 4 Then Return
        If w(0).Upper = "INSERT" Then
            Dim open = w.FindIndex(Function(t) t.Text = "(")
            Dim at = TopLevelIndex(w, "VALUES") + 1
            If open < 2 OrElse at < open Then Return
            Dim table = Unbracket(w(open - 1).Text)
            Dim columns = Items(w, open, MatchingParen(w, open)).Select(Function(c) Unbracket(c.Last().Text)).ToList()
            While at < w.Count AndAlso w(at).Text = "("
                Dim close = MatchingParen(w, at)
                Dim values = Items(w, at, close)
                For k = 0 To Math.Min(values.Count, columns.Count) - 1
                    ZeroIfNumber(values(k), table, columns(k))
                Next
                at = close + If(close + 1 < w.Count AndAlso w(close + 1).Text = ",", 2, 1)
            End While
        ElseIf w(0).Upper = "UPDATE" Then
            Dim setAt = TopLevelIndex(w, "SET")
            If setAt < 2 Then Return
            Dim ends = {TopLevelIndex(w, "WHERE"), TopLevelIndex(w, "FROM"), w.Count}.Where(Function(k) k > setAt).Min()
            For Each assignment In Items(w, setAt, ends)
                Dim equals = assignment.FindIndex(Function(t) t.Text = "=")
                If equals > 0 Then ZeroIfNumber(assignment.Skip(equals + 1).ToList(), Unbracket(w(setAt - 1).Text), Unbracket(assignment(equals - 1).Text))
            Next
        End If
    End Sub

    ' The items between the tokens at first and last, split at the commas of that level.
    Private Function Items(w As List(Of Token), first As Integer, last As Integer) As List(Of List(Of Token))
        Dim result As New List(Of List(Of Token)) From {New List(Of Token)}
        Dim depth = 0
        For k = first + 1 To last - 1
            If w(k).Text = "(" Then depth += 1
            If w(k).Text = ")" Then depth -= 1
            If depth = 0 AndAlso w(k).Text = "," Then result.Add(New List(Of Token)) Else result.Last().Add(w(k))
        Next
        Return result
    End Function

    Private Sub ZeroIfNumber(value As List(Of Token), table As String, column As String)
        If value.Count <> 1 OrElse value(0).Text <> "''" Then Return
        value(0).Text = "COALESCE((SELECT 0 FROM pragma_table_info('" & table.Replace("'", "''") & "') p WHERE p.name = '" & column.Replace("'", "''") & "' COLLATE NOCASE AND (" &
                        CatalogTypeName & " IN ('money', 'smallmoney', 'bit', 'float', 'real', 'decimal', 'numeric') OR p.type LIKE '%int%')), '')"
    End Sub

    ' IF [NOT] EXISTS (query) statement: SQLite has no IF, so the test moves into the statement.
    ' INSERT ... VALUES (v) becomes INSERT ... SELECT v WHERE test; UPDATE and DELETE take the test
    ' into their WHERE.
    Private Function RewriteIfExists(statement As List(Of Token)) As String
        Dim open = statement.FindIndex(Function(t) t.Text = "(")
        Dim close = MatchingParen(statement, open)
        If open < 0 OrElse close < 0 Then Return String.Concat(statement.Select(Function(t) t.Text))
        Dim ifAt = statement.FindIndex(Function(t) t.Kind = "w")
        Dim test = String.Concat(statement.Skip(ifAt + 1).Take(close - ifAt).Select(Function(t) t.Text)).Trim()
        Dim body = statement.Skip(close + 1).ToList()
        Dim w = Words(body)
        Dim text As String = String.Concat(body.Select(Function(t) t.Text)).Trim()
        If w.Count > 0 AndAlso w(0).Upper = "INSERT" Then
            Dim valuesAt = TopLevelIndex(body, "VALUES")
            If valuesAt >= 0 Then
                Dim valuesOpen = body.FindIndex(valuesAt, Function(t) t.Text = "(")
                Dim valuesClose = MatchingParen(body, valuesOpen)
                text = String.Concat(body.Take(valuesAt).Select(Function(t) t.Text)) & "SELECT " &
                       String.Concat(body.Skip(valuesOpen + 1).Take(valuesClose - valuesOpen - 1).Select(Function(t) t.Text)) &
                       " WHERE " & test
            End If
        ElseIf w.Count > 0 AndAlso (w(0).Upper = "UPDATE" OrElse w(0).Upper = "DELETE") Then
            Dim whereAt = TopLevelIndex(body, "WHERE")
            If whereAt >= 0 Then
                text = String.Concat(body.Take(whereAt).Select(Function(t) t.Text)) & "WHERE " & test & " AND (" &
                       String.Concat(body.Skip(whereAt + 1).Select(Function(t) t.Text)).Trim() & ")"
            Else
                text = text & " WHERE " & test
            End If
        End If
        Return RewriteStatement(Tokenize(text))
    End Function

    Private Function MatchingParen(tokens As List(Of Token), open As Integer) As Integer
        If open < 0 Then Return -1
        Dim depth = 0
        For i = open To tokens.Count - 1
            If tokens(i).Text = "(" Then depth += 1
            If tokens(i).Text = ")" Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        Return -1
    End Function

    Private Function TopLevelIndex(tokens As List(Of Token), word As String) As Integer
        Dim depth = 0
        For i = 0 To tokens.Count - 1
            If tokens(i).Text = "(" Then depth += 1
            If tokens(i).Text = ")" Then depth -= 1
            If depth = 0 AndAlso tokens(i).Kind = "w" AndAlso tokens(i).Upper = word Then Return i
        Next
        Return -1
    End Function

    Private Function RewriteTokens(input As List(Of Token)) As List(Of Token)
        Dim tokens As New List(Of Token)(input)
        Dim i = 0
        While i < tokens.Count
            Dim t = tokens(i)
            Dim nextIndex = NextWord(tokens, i)
            Dim nextText = If(nextIndex >= 0, tokens(nextIndex).Text, "")
            Select Case t.Kind
                Case "s"
                    If t.Text.StartsWith("N", StringComparison.OrdinalIgnoreCase) Then t.Text = t.Text.Substring(1)
                    Dim literalDate As Date
                    If IsCultureDate(t.Text.Substring(1, t.Text.Length - 2), literalDate) Then t.Text = "'" & StoredDate(literalDate) & "'"
                    ' SQL Server compares strings as if padded with spaces ('POA ' = 'POA'): a literal after a comparison loses its trailing spaces.
                    If {"=", "<", ">"}.Contains(PreviousWord(tokens, i).Text) Then t.Text = "'" & t.Text.Substring(1, t.Text.Length - 2).TrimEnd(" "c) & "'"
                Case "w", "b"
                    Dim name = Unbracket(t.Upper)
                    If name = "DBO" AndAlso nextText = "." Then
                        tokens.RemoveRange(i, nextIndex - i + 1)
                        Continue While
                    ElseIf t.Kind = "w" AndAlso name = "ISNULL" AndAlso nextText = "(" Then
                        t.Text = "IFNULL"
                    ElseIf t.Kind = "w" AndAlso name = "LAST_ROWS_AFFECTED" AndAlso nextText = "(" Then
                        t.Text = "changes"
                    ElseIf t.Kind = "w" AndAlso name = "SCOPE_IDENTITY" AndAlso nextText = "(" Then
                        t.Text = "last_insert_rowid"
                    ElseIf t.Kind = "w" AndAlso name = "@@ROWCOUNT" Then
                        t.Text = "changes()"
                    ElseIf t.Kind = "w" AndAlso name = "@@IDENTITY" Then
                        t.Text = "last_insert_rowid()"
                    ElseIf t.Kind = "w" AndAlso name = "@@VERSION" Then
                        t.Text = "('SQLite ' || sqlite_version())"
                    ElseIf t.Kind = "w" AndAlso name = "TOP" Then
                        If RewriteTop(tokens, i) Then Continue While
                    ElseIf t.Kind = "w" AndAlso name = "CONVERT" AndAlso nextText = "(" Then
                        RewriteConvert(tokens, i, nextIndex)
                    ElseIf t.Kind = "w" AndAlso name = "COL_LENGTH" AndAlso nextText = "(" Then
                        RewriteColLength(tokens, i, nextIndex)
                    ElseIf t.Kind = "w" AndAlso name = "SYS" AndAlso nextText = "." Then
                        If RewriteCatalogView(tokens, i, nextIndex) Then Continue While
                    ElseIf t.Kind = "w" AndAlso name = "OBJECT_NAME" AndAlso nextText = "(" Then
                        ' The catalog views below name a column's table by its name, so the name is the id.
                        t.Text = ""
                    End If
                Case "p"
                    ' + next to a string literal joins strings, as || does in SQLite.
                    If t.Text = "+" AndAlso (nextIndex >= 0 AndAlso tokens(nextIndex).Kind = "s" OrElse PreviousWord(tokens, i).Kind = "s") Then t.Text = "||"
            End Select
            i += 1
        End While
        Return tokens
    End Function

    Private Function NextWord(tokens As List(Of Token), i As Integer) As Integer
        For j = i + 1 To tokens.Count - 1
            If tokens(j).Kind <> "sp" Then Return j
        Next
        Return -1
    End Function

    Private Function PreviousWord(tokens As List(Of Token), i As Integer) As Token
        For j = i - 1 To 0 Step -1
            If tokens(j).Kind <> "sp" Then Return tokens(j)
        Next
        Return New Token("", "")
    End Function

    ' Index of the ")" that closes the "(" at openIndex.
    Private Function ClosingParen(tokens As List(Of Token), openIndex As Integer) As Integer
        Dim depth = 0
        For j = openIndex To tokens.Count - 1
            If tokens(j).Text = "(" Then depth += 1
            If tokens(j).Text = ")" Then
                depth -= 1
                If depth = 0 Then Return j
            End If
        Next
        Return tokens.Count - 1
    End Function

    ' SELECT TOP n ... / SELECT TOP (n) ... becomes SELECT ... LIMIT n, the LIMIT placed at the end
    ' of the (sub)query that TOP belongs to.
    Private Function RewriteTop(tokens As List(Of Token), i As Integer) As Boolean
        Dim countIndex = NextWord(tokens, i)
        If countIndex < 0 Then Return False
        Dim limitTokens As List(Of Token)
        Dim lastIndex As Integer
        If tokens(countIndex).Text = "(" Then
            lastIndex = ClosingParen(tokens, countIndex)
            limitTokens = tokens.GetRange(countIndex, lastIndex - countIndex + 1)
        ElseIf tokens(countIndex).Kind = "n" OrElse tokens(countIndex).Text.StartsWith("@") Then
            lastIndex = countIndex
            limitTokens = New List(Of Token) From {tokens(countIndex)}
        Else
            Return False
        End If
        ' The end of this query: the ")" that closes the level TOP stands at, or the end.
        Dim depth = 0
        Dim endIndex = tokens.Count
        For j = lastIndex + 1 To tokens.Count - 1
            If tokens(j).Text = "(" Then depth += 1
            If tokens(j).Text = ")" Then
                If depth = 0 Then
                    endIndex = j
                    Exit For
                End If
                depth -= 1
            End If
        Next
        Dim limit As New List(Of Token) From {New Token(" LIMIT ", "w")}
        limit.AddRange(limitTokens)
        tokens.InsertRange(endIndex, limit)
        tokens.RemoveRange(i, lastIndex - i + 1)
        Return True
    End Function

    ' CONVERT(type, value[, style]) becomes CAST(value AS type); dates keep SQLite's date text.
    Private Sub RewriteConvert(tokens As List(Of Token), i As Integer, openIndex As Integer)
        Dim closeIndex = ClosingParen(tokens, openIndex)
        Dim args As New List(Of List(Of Token)) From {New List(Of Token)}
        Dim depth = 0
        For j = openIndex + 1 To closeIndex - 1
            Dim t = tokens(j)
            If t.Text = "(" Then depth += 1
            If t.Text = ")" Then depth -= 1
            If t.Text = "," AndAlso depth = 0 Then
                args.Add(New List(Of Token))
            Else
                args.Last().Add(t)
            End If
        Next
        If args.Count < 2 Then Return
        Dim typeName = String.Concat(args(0).Select(Function(t) t.Text)).Trim().ToLowerInvariant()
        Dim value = String.Concat(RewriteTokens(args(1)).Select(Function(t) t.Text)).Trim()
        Dim replacement As String
        If typeName = "date" Then
            replacement = "date(" & value & ")"
        ElseIf typeName.StartsWith("datetime") OrElse typeName = "smalldatetime" Then
            replacement = "datetime(" & value & ")"
        ElseIf typeName.Contains("char") OrElse typeName.Contains("text") Then
            replacement = "CAST(" & value & " AS TEXT)"
        ElseIf typeName.Contains("int") OrElse typeName = "bit" Then
            replacement = "CAST(" & value & " AS INTEGER)"
        Else
            replacement = "CAST(" & value & " AS REAL)"
        End If
        tokens.RemoveRange(i, closeIndex - i + 1)
        tokens.Insert(i, New Token(replacement, "w"))
    End Sub

    ' COL_LENGTH('dbo.Table', 'Column'): the declared length in bytes, as SQL Server gives it (two
    ' bytes a character for nvarchar/nchar), read from the column's declared type.
    Private Sub RewriteColLength(tokens As List(Of Token), i As Integer, openIndex As Integer)
        Dim closeIndex = ClosingParen(tokens, openIndex)
        Dim args = tokens.GetRange(openIndex + 1, closeIndex - openIndex - 1).Where(Function(t) t.Kind = "s").ToList()
        If args.Count <> 2 Then Return
        Dim table = args(0).Text.Trim("'"c)
        If table.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then table = table.Substring(4)
        Dim replacement = "(SELECT CAST(substr(type, instr(type, '(') + 1, instr(type, ')') - instr(type, '(') - 1) AS INTEGER) * " &
                          "(CASE WHEN lower(type) LIKE 'n%' THEN 2 ELSE 1 END) FROM pragma_table_info('" & table.Replace("'", "''") & "') " &
                          "WHERE name = " & args(1).Text & " COLLATE NOCASE)"
        tokens.RemoveRange(i, closeIndex - i + 1)
        tokens.Insert(i, New Token(replacement, "w"))
    End Sub

    ' The column's type name without its size, as sys.types names it (nvarchar(70) is nvarchar).
    Private Const CatalogTypeName As String = "lower(CASE WHEN instr(p.type, '(') > 0 THEN substr(p.type, 1, instr(p.type, '(') - 1) ELSE p.type END)"

    ' sys.columns and sys.types, read from SQLite's own catalog: a column's object_id is its table's
    ' name, its user_type_id its type name, and max_length its length in bytes as SQL Server gives it.
    Private Function RewriteCatalogView(tokens As List(Of Token), i As Integer, dotIndex As Integer) As Boolean
        Dim viewIndex = NextWord(tokens, dotIndex)
        If viewIndex < 0 Then Return False
        Dim replacement As String
        Select Case Unbracket(tokens(viewIndex).Upper)
            Case "COLUMNS"
                replacement = "(SELECT m.name COLLATE NOCASE AS object_id, p.name COLLATE NOCASE AS name, p.cid + 1 AS column_id, " & CatalogTypeName & " AS user_type_id, " &
                              "CASE WHEN instr(p.type, '(') > 0 THEN CAST(substr(p.type, instr(p.type, '(') + 1, instr(p.type, ')') - instr(p.type, '(') - 1) AS INTEGER) * (CASE WHEN lower(p.type) LIKE 'n%' THEN 2 ELSE 1 END) " &
                              "WHEN lower(p.type) IN ('int', 'real', 'smalldatetime') THEN 4 WHEN lower(p.type) IN ('bit', 'tinyint') THEN 1 WHEN lower(p.type) = 'smallint' THEN 2 " &
                              "WHEN lower(p.type) LIKE '%char%' OR lower(p.type) LIKE '%text%' THEN -1 ELSE 8 END AS max_length " &
                              "FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table')"
            Case "TYPES"
                replacement = "(SELECT DISTINCT " & CatalogTypeName & " AS user_type_id, " & CatalogTypeName & " AS name " &
                              "FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table')"
            Case Else
                Return False
        End Select
        tokens.RemoveRange(i, viewIndex - i + 1)
        tokens.Insert(i, New Token(replacement, "w"))
        Return True
    End Function

    ' WITH c AS (SELECT Key, ... FROM T ...) UPDATE c SET Col = Other: SQLite cannot update through
    ' a CTE, so the update goes to T, matched on the CTE's first column (the key).
    Private ReadOnly UpdatableCte As New Regex(
        "^\s*WITH\s+(?<cte>\w+)\s+AS\s*\(\s*SELECT\s+(?<key>\w+)\b(?<body>.*\bFROM\s+(?<table>\w+)\b.*)\)\s*UPDATE\s+\k<cte>\s+SET\s+(?<col>\w+)\s*=\s*(?<val>\w+)\s*$",
        RegexOptions.IgnoreCase Or RegexOptions.Singleline)

    Private Function RewriteUpdatableCte(text As String) As String
        Dim m = UpdatableCte.Match(text)
        If Not m.Success Then Return text
        Dim cte = m.Groups("cte").Value, key = m.Groups("key").Value, table = m.Groups("table").Value
        Return $"WITH {cte} AS (SELECT {key}{m.Groups("body").Value}) UPDATE {table} SET {m.Groups("col").Value} = " &
               $"(SELECT {cte}.{m.Groups("val").Value} FROM {cte} WHERE {cte}.{key} = {table}.{key}) WHERE {key} IN (SELECT {key} FROM {cte})"
    End Function

#End Region

End Module
