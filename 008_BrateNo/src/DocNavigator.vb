' Works out which document to show when a user moves to the first, previous, next or last record.
' One overload steps through an in-memory list of IDs by position. The other loads the current
' document and its primary instrument through the data context. It then builds a parameterised TOP
' 1 SQL query, limited to the same department, whose WHERE clause keeps only rows beyond the
' current one in the chosen sort and whose ORDER BY puts the nearest of them first. Both overloads
' use -1 to mean no document was found.
Imports System.Data.SqlClient
Imports System.Text
Imports BrateNo

Namespace BrateNo
Public Class DocNavigator

    ''' <summary>
    ''' Delegates to GetDocIDButHurry, which does all the database work for a sort-based move.
    ''' </summary>
    Public Function GetDocID(currentDocID As Integer, direction As DocNavigationDirection, sort As DocNavigationSort) As Integer
        Return Me.GetDocIDButHurry(currentDocID, direction, sort)
    End Function

    ''' <summary>
    ''' Returns the first, previous, next or last DocID of a list (a search's results, in their shown
    ''' order) from the current document; -1 when there is none.
    ''' </summary>
    Public Function GetDocID(currentDocID As Integer, direction As DocNavigationDirection, docIDs As IList(Of Integer)) As Integer
        ' IndexOf gives -1 when the current ID is not in the list, so Next then lands on index 0
        ' and Previous on -2. Example: with {7, 3, 9}, current 3 and Next gives index 2, which is
        ' 9; from 9, Next gives index 3, which is out of range and returns -1.
        Dim at As Integer = docIDs.IndexOf(currentDocID)
        Select Case direction
            Case DocNavigationDirection.First : at = 0
            Case DocNavigationDirection.Previous : at -= 1
            Case DocNavigationDirection.Next : at += 1
            Case DocNavigationDirection.Last : at = docIDs.Count - 1
        End Select
        ' This bounds check also covers an empty list: First sets at to 0, which is not below a
        ' Count of 0, so the result is -1.
        Return If(at >= 0 AndAlso at < docIDs.Count, docIDs(at), -1)
    End Function

    ''' <summary>
    ''' Returns the found DocID. Returns -1 when the current document has no primary instrument, or
    ''' when sorting by book and page and it lacks either one, or when stepping to the previous or
    ''' next by number and it has no number, or by record date and it has no number or record date.
    ''' </summary>
    Public Function GetDocIDButHurry(currentDocID As Integer, direction As DocNavigationDirection, sort As DocNavigationSort) As Integer

        Dim ssql As String = ""
        Dim sWhere As String = ""
        Dim sOrder As String = ""
        Dim departmentId As Integer
        Dim useInstrumentsTable As Boolean = False

        Dim myDB As New ServerDataDC
        Dim cnn As New SqlClient.SqlConnection(myDB.Connection.ConnectionString)
        cnn.Open()

        Dim command As New SqlClient.SqlCommand
        command.Connection = cnn

        ' This stays -1 unless the query below runs, so a document without a primary instrument
        ' yields -1.
        Dim result As Integer = -1

        ' Joins the current document to its instruments and keeps only the primary one; the First
        ' and Single calls below read from this query.
        Dim docQuery = From Doc In myDB.Documents _
                       From DocInstrument In Doc.DocInstruments _
                       Where (Doc.DocID = currentDocID AndAlso DocInstrument.IsPrimary) _
                       Take 1

        If docQuery.Any Then

            ' The search is limited to documents of the same department as the current one.
            departmentId = docQuery.First.Doc.DepartmentID

            If sort = DocNavigationSort.BookPage AndAlso (String.IsNullOrEmpty(docQuery.Single.DocInstrument.Book) _
                                                          Or String.IsNullOrEmpty(docQuery.Single.DocInstrument.Page)) Then
                cnn.Close()
                Return -1
            End If
            ' Stepping by record date or by number likewise needs the current document's value(s).
            If (direction = DocNavigationDirection.Previous Or direction = DocNavigationDirection.Next) _
               AndAlso (sort = DocNavigationSort.RecordDate Or sort = DocNavigationSort.DocNumber) _
               AndAlso (docQuery.Single.Doc.DocNumber Is Nothing _
                        OrElse (sort = DocNavigationSort.RecordDate AndAlso docQuery.Single.Doc.RecordDateTime Is Nothing)) Then
                cnn.Close()
                Return -1
            End If

            ' TOP 1 combined with the ORDER BY chosen below returns only the nearest neighbour in
            ' the requested direction.
            ssql = "SELECT TOP 1 Documents.DocID FROM Documents"
            sWhere = "WHERE Documents.DepartmentID = @deptID"
            command.Parameters.Add("@deptID", SqlDbType.Int).Value = departmentId

            ' Every candidate, whatever the sort, must have a record date and a non-empty number;
            ' this matches the values the previous and next comparisons depend on.
            sWhere = sWhere + " AND Documents.RecordDateTime IS NOT NULL AND LEN(Documents.DocNumber) > 0"
            sOrder = String.Empty

            ' Users without the "view_nonvalidated" right only move among validated documents.
            If Not CurrentUser.HasRights("view_nonvalidated") Then
                sWhere = sWhere + " AND ValidatedDate IS NOT NULL"
            End If

            ' Excluding restricted instruments refers to the Instruments table, so the join must
            ' be added below.
            If Not CurrentUser.HasRights("view_res") Then
                sWhere = sWhere + " AND Instruments.Restricted = 0"
                useInstrumentsTable = True
            End If

            Select Case sort
                Case DocNavigationSort.RecordDate

                    Select Case direction
                        Case DocNavigationDirection.First
                            ' Numbers are left-padded with zeros to 20 characters so that a text
                            ' comparison follows numeric order for digit strings. Example: "99"
                            ' sorts after "100" as text, but "…099" sorts before "…100".
                            sOrder = "ORDER BY RecordDateTime ASC, RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) ASC"
                        Case DocNavigationDirection.Previous
                            ' A document comes earlier if it has an earlier record date, or the
                            ' same date and a lower padded number. Sorting this set in descending
                            ' order puts the nearest earlier document at the top.
                            sWhere = sWhere + " AND ((RecordDateTime < @recDateTime) OR (RecordDateTime = @recDateTime AND RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) < @paddedDocNum))"
                            command.Parameters.AddWithValue("@recDateTime", docQuery.First.Doc.RecordDateTime.Value)
                            ' The parameter is padded in .NET to the same 20-character form that
                            ' the SQL RIGHT expression produces, so both sides of the comparison
                            ' line up.
                            command.Parameters.AddWithValue("@paddedDocNum", docQuery.First.Doc.DocNumber.Trim.PadLeft(20, "0"c))
                            sOrder = "ORDER BY RecordDateTime DESC, RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) DESC"
                        Case DocNavigationDirection.Next
                            ' This mirrors Previous: a later date, or the same date and a higher
                            ' padded number, sorted ascending so the closest one comes first.
                            sWhere = sWhere + " AND ((RecordDateTime > @recDateTime) OR (RecordDateTime = @recDateTime AND RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) > @paddedDocNum))"
                            command.Parameters.AddWithValue("@recDateTime", docQuery.First.Doc.RecordDateTime.Value)
                            command.Parameters.AddWithValue("@paddedDocNum", docQuery.First.Doc.DocNumber.Trim.PadLeft(20, "0"c))
                            sOrder = "ORDER BY RecordDateTime ASC, RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) ASC"
                        Case DocNavigationDirection.Last
                            sOrder = "ORDER BY RecordDateTime DESC, RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) DESC"
                    End Select

                Case DocNavigationSort.DocNumber

                    Select Case direction
                        Case DocNavigationDirection.First
                            sOrder = "ORDER BY RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) ASC"
                        Case DocNavigationDirection.Previous
                            ' Sorting by number alone uses the same zero-padded comparison without
                            ' a date tie-break.
                            sWhere = sWhere + " AND RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) < @paddedDocNum"
                            command.Parameters.AddWithValue("@paddedDocNum", docQuery.First.Doc.DocNumber.Trim.PadLeft(20, "0"c))
                            sOrder = "ORDER BY RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) DESC"
                        Case DocNavigationDirection.Next
                            sWhere = sWhere + " AND RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) > @paddedDocNum"
                            command.Parameters.AddWithValue("@paddedDocNum", docQuery.First.Doc.DocNumber.Trim.PadLeft(20, "0"c))
                            sOrder = "ORDER BY RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) ASC"
                        Case DocNavigationDirection.Last
                            sOrder = "ORDER BY RIGHT('00000000000000000000' + RTRIM(DocNumber), 20) DESC"
                    End Select

                Case DocNavigationSort.BookPage

                    Select Case direction
                        Case DocNavigationDirection.First
                            ' Book and page are padded to 10 characters. Documents whose primary
                            ' instrument lacks either value are left out of the search.
                            sWhere = sWhere + " AND LEN(Book) > 0 AND LEN(DocInstruments.Page) > 0"
                            sOrder = "ORDER BY RIGHT('0000000000' + RTRIM(DocInstruments.Book), 10) ASC, RIGHT('0000000000' + RTRIM(DocInstruments.Page), 10) ASC"
                        Case DocNavigationDirection.Previous
                            ' The condition means the same book with a lower page, or any lower
                            ' book. Example: for book "12", page "5", the parameters become
                            ' "0000000012" and "0000000005", and the descending order returns the
                            ' highest book and page pair below that.
                            sWhere = sWhere + " AND LEN(Book) > 0 AND LEN(DocInstruments.Page) > 0" +
                                " AND ((RIGHT('0000000000' + RTRIM(DocInstruments.Book), 10) = @paddedBook AND RIGHT('0000000000' + RTRIM(DocInstruments.Page), 10) < @paddedPage)" +
                                " OR (RIGHT('0000000000' + RTRIM(DocInstruments.Book), 10) < @paddedBook))"
                            command.Parameters.AddWithValue("@paddedBook", docQuery.First.DocInstrument.Book.Trim.PadLeft(10, "0"c))
                            command.Parameters.AddWithValue("@paddedPage", docQuery.First.DocInstrument.Page.Trim.PadLeft(10, "0"c))
                            sOrder = "ORDER BY RIGHT('0000000000' + RTRIM(DocInstruments.Book), 10) DESC, RIGHT('0000000000' + RTRIM(DocInstruments.Page), 10) DESC"
                        Case DocNavigationDirection.Next
                            ' The condition means the same book with a higher page, or any higher
                            ' book, sorted ascending so the smallest such pair comes first.
                            sWhere = sWhere + " AND LEN(Book) > 0 AND LEN(DocInstruments.Page) > 0" +
                                " AND ((RIGHT('0000000000' + RTRIM(DocInstruments.Book), 10) = @paddedBook AND RIGHT('0000000000' + RTRIM(DocInstruments.Page), 10) > @paddedPage)" +
                                " OR (RIGHT('0000000000' + RTRIM(DocInstruments.Book), 10) > @paddedBook))"
                            command.Parameters.AddWithValue("@paddedBook", docQuery.First.DocInstrument.Book.Trim.PadLeft(10, "0"c))
                            command.Parameters.AddWithValue("@paddedPage", docQuery.First.DocInstrument.Page.Trim.PadLeft(10, "0"c))
                            sOrder = "ORDER BY RIGHT('0000000000' + RTRIM(DocInstruments.Book), 10) ASC, RIGHT('0000000000' + RTRIM(DocInstruments.Page), 10) ASC"
                        Case DocNavigationDirection.Last
                            sWhere = sWhere + " AND LEN(Book) > 0 AND LEN(DocInstruments.Page) > 0"
                            sOrder = "ORDER BY RIGHT('0000000000' + RTRIM(DocInstruments.Book), 10) DESC, RIGHT('0000000000' + RTRIM(DocInstruments.Page), 10) DESC"
                    End Select

                    ' Book and Page are columns of DocInstruments, so this sort always needs the
                    ' join.
                    useInstrumentsTable = True
            End Select

            ' The join is restricted to the primary instrument, so each document appears once and
            ' matches the instrument read by docQuery.
            If useInstrumentsTable Then
                ssql = ssql + " INNER JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = 1" +
                    " INNER JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID"
            End If

            ' Produces "SELECT … [joins] WHERE … ORDER BY …". The current document's values go in
            ' as parameters rather than as text.
            command.CommandText = New StringBuilder().AppendFormat("{0} {1} {2}", ssql, sWhere, sOrder).ToString

            result = CInt(command.ExecuteScalar)

            command.Dispose()

            cnn.Close()

        Else
            ' The connection is closed on every path before returning.
            cnn.Close()
        End If

        Return result

    End Function


End Class
End Namespace
