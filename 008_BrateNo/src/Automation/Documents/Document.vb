' Models a recorded document and handles its numbering and cleanup: in-memory parties, images,
' collateral and assessor numbers, plus helpers that read and advance counters through a LINQ to
' SQL context. Document numbers, book and page placement and file numbers are each drawn from a
' stored "next available" counter, which is advanced on the tracked entity. Those increments reach
' the database only when the context's changes are submitted, so the caller owns that step
' (UpdateBookType is the one that submits itself). Fee inputs must be supplied through
' setFeeInputs before file numbering can substitute their codes into a conditional expression.
' DeleteDocumentChildren works separately over OleDb inside a single transaction.
Imports System.Data.Linq
Imports BrateNo.Common.Poco.Transform
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports Atalasoft.Imaging
Imports Utilities.Extensions

Namespace BrateNo.Automation.Documents
    Partial Public Class Document

        ''' <summary>
        ''' Starts as an empty list, so file numbering still runs without setFeeInputs; any fee
        ''' codes in the conditional expression are then left unreplaced.
        ''' </summary>
        Dim _feeInputs As New List(Of BrateNo.Automation.Receipts.FeeInput)

        Public Property CreationSource As String

        Public Property DocID As Integer
        Public Property DocNumber As String
        Public Property InstrumentID As Integer

        Private _RecordDateTime As Nullable(Of DateTime)
        ''' <summary>
        ''' Both accessors rebuild the value from its short date string and a long or short time
        ''' string, chosen by the "use_long_time_format" option. With the short form, the culture's
        ''' pattern usually drops seconds (14:35:27 becomes 14:35). The getter also writes the
        ''' normalized value back to the field on every read.
        ''' </summary>
        Public Property RecordDateTime As Nullable(Of DateTime)
            Get
                If Not _RecordDateTime.HasValue Then
                    Return Nothing
                Else
                    If AppOptions.GetOption("use_long_time_format") = "yes" Then
                        _RecordDateTime = CDate(_RecordDateTime.Value.ToShortDateString & " " & _RecordDateTime.Value.ToLongTimeString)
                    Else
                        _RecordDateTime = CDate(_RecordDateTime.Value.ToShortDateString & " " & _RecordDateTime.Value.ToShortTimeString)
                    End If

                    Return _RecordDateTime
                End If
            End Get
            Set(value As Nullable(Of DateTime))

                If Not value.HasValue Then
                    _RecordDateTime = value
                Else
                    If AppOptions.GetOption("use_long_time_format") = "yes" Then
                        _RecordDateTime = CDate(value.Value.ToShortDateString & " " & value.Value.ToLongTimeString)
                    Else
                        _RecordDateTime = CDate(value.Value.ToShortDateString & " " & value.Value.ToShortTimeString)
                    End If
                End If

            End Set
        End Property
        Public Property DocumentDate As Nullable(Of DateTime)
        Public Property DepartmentID As Integer
        Public Property ReceivedFrom As String
        Public Property Pages As Integer
        Public Property Consideration As Nullable(Of Decimal)
        Public Property MortgageAmount As Nullable(Of Decimal)
        Public Property FileNumber As String
        Public Property CustomerID As Integer

        Public Property ReturnTo As NameAndAddress

        Public Property Created As Nullable(Of DateTime)
        Public Property CreatorID As Integer
        Public Property LastModified As Nullable(Of DateTime)
        Public Property LastModifiedBy As Integer
        Public Property PrintReturnLabel As Boolean
        Public Property eRecorded As Nullable(Of Boolean) = False
        Public Property ePackageId As Integer = 0
        Public Property ReceiptID As Integer

        Public Property Grantors As New List(Of Party)
        Public Property Grantees As New List(Of Party)
        Public Property RelatedDocs As New List(Of RelatedDocument)

        Private _documentImages As New List(Of DocumentImage)
        Public Property Images As List(Of DocumentImage)
            Get
                Return _documentImages
            End Get
            Set(value As List(Of DocumentImage))
                _documentImages = value
            End Set
        End Property
        Public ReadOnly Property Collaterals As New List(Of Collateral)

        Public ReadOnly Property AssessorNumbers As New List(Of AssessorNumber)

        ''' <summary>
        ''' Assigns backing fields directly, so the recorded time skips the setter's normalization
        ''' here and is only normalized on the first read of RecordDateTime.
        ''' </summary>
        Public Sub New(instrumentID As Integer, departmentID As Integer, recorded As Nullable(Of DateTime), pages As Integer, Optional source As String = "")
            _InstrumentID = instrumentID
            _DepartmentID = departmentID
            _RecordDateTime = recorded
            _Pages = pages
            _creationSource = source
        End Sub
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Sort is the 1-based position in the list: with two grantors already present, the new one
        ''' gets Sort 3.
        ''' </summary>
        Public Sub AddGrantor(name As String)
            _Grantors.Add(New Party() With {.Name = name, .Sort = _Grantors.Count + 1})

        End Sub

        Public Sub AddGrantee(name As String)
            _Grantees.Add(New Party() With {.Name = name, .Sort = _Grantees.Count + 1})
        End Sub

        ''' <summary>
        ''' The delegate is kept on the image and run later by SaveImages, just before that image is
        ''' saved.
        ''' </summary>
        Public Sub AddImage(ByVal pageNumber As Integer, ByVal burnDelegate As Action(Of DocumentImage, ServerDataDC))
            _documentImages.Add(New DocumentImage With {.PageNumber = pageNumber, .BurnCallback = burnDelegate})
        End Sub
        Public Sub AddCollateral(year As Integer, make As String, vin As String, notes As String)
            _collaterals.Add(New Collateral(year, make, vin, notes))
        End Sub

        Public Sub AddAssessor(assessorNumber As String)
            _assessorNumbers.Add(New AssessorNumber(assessorNumber))
        End Sub

        ''' <summary>
        ''' DocID and DepartmentID must already be set, because they are copied onto every image.
        ''' The record date falls back to the current time when none is set. The burn callback runs
        ''' after these fields are filled, so it sees them, and the image is saved afterwards.
        ''' </summary>
        Public Function SaveImages(db As ServerDataDC)
            For Each docImage In _documentImages
                docImage.DepartmentId = _DepartmentID
                docImage.DocumentId = _DocID
                docImage.RecordDate = If(_RecordDateTime Is Nothing, Date.Now, _RecordDateTime)
                docImage.BurnCallback.Invoke(docImage, db)
                docImage.Save(Me, db)
            Next
        End Function

        ''' <summary>
        ''' Replaces the list by reference, so later changes to the caller's list are seen by
        ''' getAutoFileNumber.
        ''' </summary>
        Friend Function setFeeInputs(inputs As List(Of BrateNo.Automation.Receipts.FeeInput))
            _feeInputs = inputs
        End Function

        Public Structure NameAndAddress
            Public Name As String
            Public Address1 As String
            Public Address2 As String
            Public City As String
            Public State As String
            Public Zip As String
        End Structure

        ''' <summary>
        ''' Copies the POCO's fields onto the matching BookTypes row, mapping differing names
        ''' (MaxAvailablePages to MaxPagesPerBook, IncrementType to IncrementBy, AutoBook to
        ''' AutoBookEnabled). It submits at once, along with anything else already pending on the
        ''' context. If no row matches, nothing is changed or submitted.
        ''' </summary>
        Public Sub UpdateBookType(db As ServerDataDC, bookType As BrateNo.Common.POCO.BookType)
            Dim pBookType = New BookType
            pBookType = (From bookTypeEntity In db.BookTypes Where bookTypeEntity.BookTypeID = bookType.BookTypeID Select bookTypeEntity).SingleOrDefault()
            If Not pBookType Is Nothing Then
                pBookType.AllowOverage = bookType.AllowOverage
                pBookType.AutoRoll = bookType.AutoRoll
                pBookType.TypeName = bookType.TypeName
                pBookType.CurrentBookName = bookType.CurrentBookName
                pBookType.MaxPagesPerBook = bookType.MaxAvailablePages
                pBookType.NextAvailPage = bookType.NextAvailablePage
                pBookType.IncrementBy = bookType.IncrementType
                pBookType.AutoBookEnabled = bookType.AutoBook
                pBookType.CurrentVolCertName = bookType.CurrentVolCertName

                db.SubmitChanges()
            End If
        End Sub

        ''' <summary>
        ''' Returns an empty string when the department is not found or does not use auto-numbering.
        ''' Otherwise it formats the department's next number and advances the counter on the
        ''' tracked entity, which persists only when the caller submits changes.
        ''' </summary>
        Private Function getNextDocNumber(db As ServerDataDC, DepartmentID As Integer, autoBook As AutoBookInfo) As String
            Dim retval As String = ""
            Dim dept As Integer
            Dim iDocNum As Integer
            Dim _book As String
            Dim _page As String
            Dim _volCert As String
            ' Concatenating with an empty string turns a Nothing book, page or volume/certificate
            ' into "" before tag substitution.
            _book = autoBook.Book & ""
            _page = autoBook.Page & ""
            _volCert = autoBook.VolCert & ""
            ' A department ID of zero or less falls back to the current user's department.
            If DepartmentID > 0 Then
                dept = DepartmentID
            Else
                dept = CurrentUser.CurrentDeptID
            End If
            Dim departments = (From d In db.Departments Where d.DeptID = dept Select d)

            If departments.Any AndAlso departments.First.UseAutoNumber = True Then
                iDocNum = departments.First.NextAvailNumber
                retval = formatDocNumber(iDocNum, departments.First, _book, _page, _volCert)
                departments.First.NextAvailNumber += 1
            End If

            Return retval
        End Function

        ''' <summary>
        ''' Passes each tag through ReplaceTag in turn, starting from the department's format
        ''' string. Time-based tags use the moment of the call. For example, a format of
        ''' "[book]-[page]" with book "A" and page "10" yields "A-10". Tags that are absent from the
        ''' format leave it unchanged.
        ''' </summary>
        Private Function formatDocNumber(iDocNum As Integer, dept As Department, book As String, page As String, volCert As String) As String
            Dim retval As String = ""
            Dim format As String
            'Handle doc number formatting
            format = dept.DocNumberFormat
            format = ReplaceTag(format, "[inc]", iDocNum)
            format = ReplaceTag(format, "[year]", Now.Year.ToString)
            format = ReplaceTag(format, "[year-short]", Now.ToString("yy"))
            format = ReplaceTag(format, "[doy]", Now.DayOfYear.ToString)
            format = ReplaceTag(format, "[mil]", Microsoft.VisualBasic.Format(Now, "HHmmss"))
            format = ReplaceTag(format, "[mil0]", Microsoft.VisualBasic.Format(Now, "HHmm0"))
            format = ReplaceTag(format, "[book]", book)
            format = ReplaceTag(format, "[page]", page)
            format = ReplaceTag(format, "[volcert]", volCert)
            retval = format
            Return retval
        End Function

        ''' <summary>
        ''' Projects the row into the POCO and returns Nothing when no row matches. A null
        ''' IncrementBy becomes an increment of 1.
        ''' </summary>
        Private Function GetBookType(db As ServerDataDC, bookTypeId As Integer) As BrateNo.Common.POCO.BookType
            Dim bkT = (From bookTypeEntity In db.BookTypes
                      Where bookTypeEntity.BookTypeID = bookTypeId
                       Select New BrateNo.Common.POCO.BookType With {
                                     .AutoRoll = bookTypeEntity.AutoRoll,
                                    .AllowOverage = bookTypeEntity.AllowOverage,
                                    .AutoBook = bookTypeEntity.AutoBookEnabled,
                                    .BookTypeID = bookTypeEntity.BookTypeID,
                                    .CurrentBookName = bookTypeEntity.CurrentBookName,
                                    .CurrentVolCertName = bookTypeEntity.CurrentVolCertName,
                                    .IncrementType = If(Not bookTypeEntity.IncrementBy Is Nothing, bookTypeEntity.IncrementBy, 1),
                                    .MaxAvailablePages = bookTypeEntity.MaxPagesPerBook,
                                    .NextAvailablePage = bookTypeEntity.NextAvailPage,
                                    .TypeName = bookTypeEntity.TypeName
                       }
                       ).SingleOrDefault()
            ' The If around the comparison turns a null BookTypeID into False, so instruments
            ' without a book type are excluded.
            If Not bkT Is Nothing Then
                'Associated recording Instruments
                Dim AssociatedInstruments = (From instrumentEntity In db.Instruments
                    Where (If(instrumentEntity.BookTypeID = bkT.BookTypeID, False))
                    Select New BrateNo.Common.POCO.InstrumentLite With {
                                             .InstrumentId = instrumentEntity.InstrumentID,
                                             .InstrumentName = instrumentEntity.Name
                    })
                bkT.AssociatedInstruments = AssociatedInstruments.ToList()
            End If

            Return bkT
        End Function

        ''' <summary>
        ''' Reserves a book and page for a document whose instrument's book type has auto-book
        ''' enabled, and advances the stored next page on the tracked entity. With auto-book off, or
        ''' no such instrument, it returns AutoEnabled False with empty book, page and
        ''' volume/certificate.
        ''' </summary>
        Private Function GetAutoBook(db As ServerDataDC, instrumentID As Integer, pageCount As Integer) As AutoBookInfo
            Dim n As Integer
            Dim nExcess As Integer
            Dim nMax As Integer
            Dim ab As AutoBookInfo = New AutoBookInfo()
            Dim autoBookEnabled = (From i In db.Instruments Where ((i.InstrumentID = instrumentID) And (i.BookType.AutoBookEnabled = True)) Select i.BookType)

            If autoBookEnabled.Any AndAlso autoBookEnabled.First.AutoBookEnabled Then
                n = autoBookEnabled.First.NextAvailPage.ToValue()
                nExcess = autoBookEnabled.First.IncrementBy.ToValue()
                nMax = autoBookEnabled.First.MaxPagesPerBook.ToValue()

                ab.AllowOverage = autoBookEnabled.First.AllowOverage
                ab.AutoRoll = autoBookEnabled.First.AutoRoll
                ab.Book = autoBookEnabled.First.CurrentBookName
                ab.Page = CStr(n)
                ab.VolCert = autoBookEnabled.First.CurrentVolCertName
                ab.AutoEnabled = True
                ab.BookTypeID = autoBookEnabled.First.BookTypeID

                ab.MaxPagesPerBook = nMax

                ' An increment of zero advances by the document's page count; any other increment
                ' is a fixed step. Starting at page 10 with 3 pages and increment 0, the next page
                ' is 13. With increment 5, it is 15 whatever the page count.
                If nExcess = 0 Then
                    ab.NextAvailPage = n + pageCount
                Else
                    ab.NextAvailPage = n + nExcess
                End If

                ' A maximum of zero disables the check. Reached means the next page is past the
                ' maximum. Exceeded means the document's own last page (next page minus 1) is past
                ' it. With next page 13, a maximum of 12 gives reached but not exceeded, while a
                ' maximum of 11 gives both.
                If nMax > 0 And ab.NextAvailPage > nMax Then
                    ab.MaxPagesReached = True
                    ab.MaxPagesExceeded = (nMax < ab.NextAvailPage - 1)
                End If

                autoBookEnabled.First.NextAvailPage = ab.NextAvailPage
            Else
                'not auto-book
                ab.AutoEnabled = False
                ab.Book = ""
                ab.Page = ""
                ab.VolCert = ""
            End If
            Return ab
        End Function

        ''' <summary>
        ''' Hands out the file number group's next number and advances it, but only for an
        ''' instrument whose group has auto-file enabled. An empty result means no number was
        ''' assigned. A blank conditional statement always assigns a number. Otherwise the
        ''' statement, with fee codes replaced, must evaluate to something other than Nothing.
        ''' </summary>
        Private Function getAutoFileNumber(db As ServerDataDC, instrumentID As Integer) As String
            Dim retval As String = String.Empty
            Dim fng As FileNumberGroup
            Dim fnl As String
            Dim feval As ExpEval.mcCalc
            Dim iVal As String
            Dim instruments = (From i In db.Instruments Where i.InstrumentID = instrumentID Select i)
            If instruments.Count > 0 AndAlso Not instruments.First.FileNumberGroup Is Nothing Then
                fng = instruments.First.FileNumberGroup
                If fng.AutoFileEnabled = True Then
                    fnl = fng.ConditionalStatement
                    If String.IsNullOrEmpty(fnl) Then
                        retval = fng.NextAvailFileNumber
                        fng.NextAvailFileNumber += 1
                    Else
                        ' Each fee input's code is replaced by its value as text. Type "i" passes
                        ' through CInt and "n" through CDec before going back to a string, so
                        ' "3.6" typed "i" becomes "4". A failed conversion throws.
                        For Each f As BrateNo.Automation.Receipts.FeeInput In _feeInputs
                            iVal = f.Value
                            If f.Type = "i" Then
                                iVal = CInt(iVal)
                            ElseIf f.Type = "n" Then
                                iVal = CDec(iVal)
                            End If
                            fnl = fnl.Replace(f.Code, iVal)
                        Next

                        feval = New ExpEval.mcCalc
                        If Not feval.evaluate(fnl) = Nothing Then
                            retval = fng.NextAvailFileNumber
                            fng.NextAvailFileNumber += 1
                        End If
                    End If
                End If
            End If
            Return retval
        End Function

        ''' <summary>
        ''' Removes the document's instruments, party addresses, parties, related-document links and
        ''' collateral in one transaction, so either all are committed or none is. Before the links
        ''' are deleted, any document that this one released has its ReleasedBy cleared.
        ''' </summary>
        Public Sub DeleteDocumentChildren(docId As Integer)
            Dim cn As New System.Data.OleDb.OleDbConnection
            Dim cmd As New System.Data.OleDb.OleDbCommand
            Dim sql As String
            Dim rs As System.Data.OleDb.OleDbDataReader
            Dim transaction As System.Data.OleDb.OleDbTransaction
            Dim imagePath As String

            cn.ConnectionString = DBConStr
            Try
            cn.Open()
            transaction = cn.BeginTransaction
            imagePath = AppOptions.GetOption("resource_path") & "\Images"


            cmd.Connection = cn
            cmd.Transaction = transaction
            ' One positional parameter is added once and reused. Every statement below has exactly
            ' one "?" placeholder, so each binds the same document ID.
            cmd.Parameters.AddWithValue("?", docId)

            sql = "DELETE FROM DocInstruments WHERE DocID = ?"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Addresses are deleted before their parties, because they are found through the
            ' Parties rows that the next statement removes.
            sql = "DELETE FROM PartyAddresses WHERE PartyID IN (SELECT PartyID FROM Parties WHERE DocID = ?)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = "DELETE FROM Parties WHERE DocID = ?"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Must run before RelatedDocs is deleted, since it finds the released documents
            ' through those rows.
            sql = "UPDATE Documents " &
                  "SET ReleasedBy = '' " &
                  "WHERE DocID IN (SELECT RelatedDocID FROM RelatedDocs WHERE DocID = ? AND Released = 1)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = "DELETE FROM RelatedDocs WHERE DocID = ?"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = "DELETE FROM Collateral WHERE DocID = ?"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Commit is reached only if every statement succeeded; an exception skips it and goes
            ' straight to cleanup in Finally.
            transaction.Commit()
            Finally
            cmd.Dispose()
            If transaction IsNot Nothing Then transaction.Dispose()
            cn.Close()
            cn.Dispose()
            End Try

        End Sub
    End Class
End Namespace
