' Handles document-related work for the processor: most members simply forward to data-access
' objects, either held in fields and reached through each field's Value, or created per call from
' _connectionString. Three methods carry their own logic. One attaches sorted legal records to
' export results. One toggles a document's iDoc removal flag through the event log and
' last-modified timestamps. One computes where the next document lands in a book and page sequence
' when a book fills up. No state is shared between these methods beyond the data-access fields.
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.DTOs
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Types
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria.Lookups
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.Enums.Logging
Imports BrateNo.Processors.Facades
Imports MoreLinq

Partial Public Class MelriBexcessor


    ''' <summary>
    ''' Loads the legals for all export results in one query, then rebuilds every result as a new
    ''' DocumentExportResult carrying the same field values plus its Legals list. Because the
    ''' parameter is ByRef, the caller's variable ends up pointing at the rebuilt list. The original
    ''' result objects are left untouched.
    ''' </summary>
    Private Sub _LoadLegalsForExport(ByRef baseResults As List(Of DocumentExportResult))
        ' One round trip for every document id. An empty baseResults gives an empty id list, and
        ' the join below then yields an empty result list.
        Dim allLegals = _idocSyncDal.Value.GetLegalsForDocuments(baseResults.Select(Function(item) item.DocumentId).ToList)

        ' The group join gathers each result's legals into foundLegals. The following From over
        ' DefaultIfEmpty flattens this into one row per legal, or a single row when there are
        ' none. DistinctBy on DocumentId then collapses the rows back to one per document, keeping
        ' the first. For example, a document with 3 legals produces 3 identical rows and keeps 1.
        ' A document with no legals gets an empty Legals list. If baseResults holds the same
        ' DocumentId twice, only its first entry survives.
        Dim resultsAndLegals = (From result In baseResults
                                Group Join legal In allLegals On result.DocumentId Equals legal.DocumentID Into foundLegals = Group
                                From legal In foundLegals.DefaultIfEmpty()
                                Select New DocumentExportResult With {
                                    .CustomFields = result.CustomFields,
                                    .DocumentId = result.DocumentId,
                                    .DocumentNumber = result.DocumentNumber,
                                    .DocumentNumberPadded = result.DocumentNumberPadded,
                                    .Pages = result.Pages,
                                    .CreateDateTime = result.CreateDateTime,
                                    .Book = result.Book,
                                    .Page = result.Page,
                                    .VolCert = result.VolCert,
                                    .InstrumentName = result.InstrumentName,
                                    .IsRestricted = result.IsRestricted,
                                    .RecordDateTime = result.RecordDateTime,
                                    .DocumentDate = result.DocumentDate,
                                    .ReturnTo = result.ReturnTo,
                                    .ReturnAddressLine1 = result.ReturnAddressLine1,
                                    .ReturnAddressLine2 = result.ReturnAddressLine2,
                                    .ReturnCity = result.ReturnCity,
                                    .ReturnState = result.ReturnState,
                                    .ReturnZip = result.ReturnZip,
                                    .DateReturned = result.DateReturned,
                                    .ValidatedDate = result.ValidatedDate,
                                    .Notes = result.Notes,
                                    .Consideration = result.Consideration,
                                    .UCCDescription = result.UCCDescription,
                                    .FileNumber = result.FileNumber,
                                    .ReleasedBy = result.ReleasedBy,
                                    .ExpirationDate = result.ExpirationDate,
                                    .MortgageAmount = result.MortgageAmount,
                                    .InstrumentId = result.InstrumentId,
                                    .BookTypeName = result.BookTypeName,
                                    .DepartmentName = result.DepartmentName,
                                    .Images = result.Images,
                                    .FieldGroupID = result.FieldGroupID,
                                    .Parties = result.Parties,
                                    .Legals = foundLegals.OrderBy(Function(x) x.SortOrder).ToList
                                }).DistinctBy(Function(item) item.DocumentId).ToList

        ' Replaces the caller's list reference. Each result's order follows the order of
        ' baseResults.
        baseResults = resultsAndLegals
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Sub AddDocumentEntity(newDocument As DocumentEntity)
        _documentDal.Value.AddDocumentEntity(newDocument)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Sub AddDocumentInstrumentEntity(newDocumentInstrument As DocumentInstrumentEntity)
        _documentDal.Value.AddDocumentInstrumentEntity(newDocumentInstrument)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Sub CheckoutDocument(documentCheckoutEntity As DocumentCheckoutEntity)
        _documentDal.Value.CheckoutDocument(documentCheckoutEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Sub ClearReleasedByOnDocuments(documentsToClearReleasedByField As List(Of String))
        _documentDal.Value.ClearReleasedByOnDocuments(documentsToClearReleasedByField)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function DeleteDocumentEntityWithRelatedEntities(documentId As Integer, currentUserId As Integer, machineName As String,
                                                            Optional deleteImageFiles As Boolean = False) As Boolean
        Return _documentDal.Value.DeleteDocumentEntityWithRelatedEntities(documentId, currentUserId, machineName, deleteImageFiles)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetFeesForDocument(documentId As Long, canAccessPrivateFees As Boolean) As List(Of DocumentFee)
        Return _documentDal.Value.GetFeesForDocument(documentId, canAccessPrivateFees)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetFileNumberLabel(documentId As Long) As String
        Return _documentDal.Value.GetFileNumberLabel(documentId)
    End Function

    ''' <summary>
    ''' Does nothing for a documentId of zero or less. Otherwise it compares the requested state
    ''' with the stored flag, and acts only when they differ. Setting the flag writes a "Flagged for
    ''' Removal" event. Clearing it deletes the removal logs and bumps the last-modified time on the
    ''' document and all of its images. When the states already match, nothing is written.
    ''' </summary>
    Public Sub SetIDocRemovalFlag(removeFromIDoc As Boolean, documentId As Integer, userId As Integer, workstationName As String)
        If documentId > 0 Then

            ' Both lookups run before the branch, so each call costs two reads even when the
            ' states match and the method returns early.
            Dim hasIDocFlag = _documentDal.Value.HasIDocRemovalFlag(documentId)
            Dim documentNumber = _documentDal.Value.GetDocumentNumberForDocumentID(documentId)

            If removeFromIDoc AndAlso Not hasIDocFlag Then
                _LogEvent(documentId, userId, "Flagged for Removal", $"Flagged for iDoc Removal: {documentNumber}",
                          workstationName, EventItemTypes.Document)

            ElseIf (Not removeFromIDoc) AndAlso hasIDocFlag Then
                ' The logs are removed first, then the document and its images get a new
                ' last-modified time. The flag-setting branch above does not touch either
                ' timestamp.
                _eventLogDal.Value.RemoveIDocRemovalLogs(documentId)

                _documentDal.Value.UpdateLastModifiedDateToNow(documentId)
                _imageDal.Value.UpdateLastModifiedDateToNowOnAllImagesForDocument(documentId)


            Else
                'Do nothing, flags match. No need to modify logs or LastModifiedDateTime
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds and saves one event log row. EntryDateTime and EventDateTime each read Now
    ''' separately, so they can differ slightly. The optional dbContext is passed straight to the
    ''' DAL, so callers can enlist the write in their own context.
    ''' </summary>
    Private Sub _LogEvent(itemId As Integer, userId As Integer, title As String, details As String, workstationName As String, itemType As EventItemTypes, Optional dbContext As BrateNoDataContext = Nothing)
        Dim eventLogEntity As New EventLogEntity

        eventLogEntity.EntryDateTime = Now
        eventLogEntity.EventDateTime = Now
        eventLogEntity.ItemId = itemId
        eventLogEntity.ItemType = itemType
        eventLogEntity.UserId = userId
        eventLogEntity.Workstation = workstationName
        eventLogEntity.Title = title
        eventLogEntity.Details = details

        _eventLogDal.Value.AddEventLogEntity(eventLogEntity, dbContext)
    End Sub

    ''' <summary>
    ''' Deletes the book type first, then clears that BookTypeID on instruments. The two calls go to
    ''' separate DAL objects with no shared transaction here, so a failure in the second call leaves
    ''' the delete in place.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalOnly)>
    Public Sub DeleteBookType(bookTypeID As Integer)
        _documentDal.Value.DeleteBookType(bookTypeID)

        _instrumentDal.Value.SetBookTypeIDToNullForBookType(bookTypeID)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetAllDocumentIds() As List(Of Integer)
        Return _documentDal.Value.GetAllDocumentIds()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetAssessorNumbersByDocumentId(criteria As AssessorNumberCriteria) As List(Of AssessorNumber)
        Return _assessorNumberDal.Value.GetAssessorNumbersByDocumentId(criteria)
    End Function

    ''' <summary>
    ''' Creates a fresh TransactionDal from _connectionString on each call instead of using a field.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetAmountPaid(documentId As Long, canAccessPrivateFees As Boolean) As Decimal
        Dim transDal = New TransactionDal(_connectionString)

        Return transDal.GetAmountPaid(documentId, canAccessPrivateFees)

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetAssessorNumberID(assessorNumber As String, documentId As Integer) As Integer
        Return _assessorNumberDal.Value.GetAssessorNumberID(assessorNumber, documentId)
    End Function

    ''' <summary>
    ''' Returns the selected book option label from the Options table.  Default label is "Book"
    ''' </summary>
    ''' <returns>String</returns>
    Public Function GetBookLabel() As String

        ' The label is read from the options store under the key "book_label".
        Dim opCrit As New OptionCriteria
        opCrit.OptionKey = "book_label"

        Dim optionLabel = _optionsDal.Value.GetOptionValue(opCrit)

        ' A stored value that is empty or only whitespace also falls back to the default.
        If String.IsNullOrWhiteSpace(optionLabel) Then
            optionLabel = "Book"
        End If

        Return optionLabel

    End Function

    ''' <summary>
    ''' Adds the optional leading entry to the list the DAL returned. It gets value 0 and the
    ''' caller's text, and goes at index 0, so the remaining items keep their DAL order after it.
    ''' </summary>
    Public Function GetBookTypeComboBoxItems(criteria As BookTypeCriteria) As List(Of StandardComboBoxItem)
        Dim bookTypes = _bookTypeDal.Value.GetBookTypeComboBoxItems()

        If criteria.IncludeAdditionalItemFirst Then
            bookTypes.Insert(0, New StandardComboBoxItem(0, criteria.AdditionalFirstItemText))
        End If

        Return bookTypes
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetBookType(bookTypeID As Integer) As BookType
        Return _bookTypeDal.Value.GetBookType(bookTypeID)
    End Function

    ''' <summary>
    ''' Works out where the current document sits and which book and page come next, given the
    ''' book's page limit and the roll policy flags. Defaults are set first, so nothing changes
    ''' unless the current page reaches maxPages. Both numbers are strings, and rolling happens only
    ''' when they are numeric. Padding settings are copied through untouched. BookNumberRolled is
    ''' True whenever the next book number moves past the current one.
    ''' </summary>
    Public Function GetBookTypeAutoRollInfo(currentBookNumber As String, currentPageNumber As String, nextAvailablePage As Integer, autoRoll As Boolean, allowOverage As Boolean, allowSpanMultipleBooks As Boolean, maxPages As Integer, pages As Integer,
                                            incrementType As IncrementTypes,
                                            padPage As Boolean, pagePaddingCharacter As String, pagePaddingLength As Integer?) As AutoRollInfo

        Dim info = New AutoRollInfo()
        Dim meetsMaxLimit = False
        Dim exceedsMaxLimit = False
        ' A non-numeric page leaves both limit flags False, so no roll happens. In the plain case
        ' the test uses only the current page. For example, page 100 with maxPages 100 meets the
        ' limit without exceeding it.
        If IsNumeric(currentPageNumber) Then
            meetsMaxLimit = CDbl(currentPageNumber) >= maxPages
            exceedsMaxLimit = CDbl(currentPageNumber) > maxPages
            ' Change necessary for Book&Page
            ' There was a change made a while ago to always roll the book number and reset the page to 1 for newly inserted multipage documents,
            ' however, this ignores scenarios where the users need to rely on auto-roll at the end of a page.
            ' To fix this issue, a condition handles documents of more than one page when the book type increments by pages.
            If (pages > 1 AndAlso incrementType = IncrementTypes.Pages) Then
                ' For page-increment books, a multipage document is judged by the last page it
                ' occupies, current + pages - 1. For example, page 98 with 5 pages ends on 102
                ' against a maxPages of 100, which both meets and exceeds the limit.
                meetsMaxLimit = CInt(currentPageNumber) + pages - 1 >= maxPages
                exceedsMaxLimit = CInt(currentPageNumber) + pages - 1 > maxPages
            End If
        End If

        ' Starting values: the next page passes through unchanged, the next book stays the current
        ' book (0 when that isn't numeric), and the document keeps its given book and page.
        info.BookTypeNextAvailablePage = nextAvailablePage
        info.BookTypeNextBookNumber = If(IsNumeric(currentBookNumber), CInt(currentBookNumber), 0)

        info.DocumentBookNumber = currentBookNumber
        info.DocumentPageNumber = currentPageNumber

        info.PadPage = padPage

        info.PagePaddingCharacter = pagePaddingCharacter
        info.PagePaddingLength = pagePaddingLength

        ' A non-numeric book number returns the defaults above regardless of the page limits.
        If IsNumeric(currentBookNumber) Then
            If autoRoll AndAlso (meetsMaxLimit OrElse exceedsMaxLimit) Then
                ' With overage allowed, the document stays where it is, even past maxPages, and
                ' the following document starts a new book at page 1.
                If (allowOverage) Then
                    info.BookTypeNextBookNumber = CInt(currentBookNumber) + 1
                    info.BookTypeNextAvailablePage = 1

                    info.BookNumberRolled = True
                ElseIf (allowSpanMultipleBooks) Then

                    ' Change necessary for Book&Page
                    ' When incrementing multiple pages through the exceedsMaxLimit condition, each book rolled should handle the roll differently.
                    If exceedsMaxLimit Then
                        ' Spanning case where the document runs past the limit: it may spill
                        ' across several books.
                        info.BookTypeNextBookNumber = CInt(currentBookNumber) + 1

                        If incrementType = IncrementTypes.Pages Then
                            ' ActualValue implies the page on the book that was passed over the max of the first book number
                            ' LeftOverPages implies the REMAINING number of pages AFTER filling up the last page before being incremented to a new book
                            ' For Example, A 100 page book whose last page number is 100 is saved with a 10 page document. With a maxpage setting of 100, the 10 page document would be split between the 2 documents:
                            '   - 1 page being placed in the "last" page of the current book
                            '   - 9 pages being placed in the first page of the "new" book
                            Dim actualValue As Integer
                            ' leftOverPages is how many pages still fit in the current book,
                            ' counting the current page. For example, page 100 with maxPages 100
                            ' gives 1. A current page already beyond the limit makes this value
                            ' negative.
                            Dim leftOverPages As Integer = maxPages - CInt(currentPageNumber) + 1
                            ' When the current page is already past maxPages, the document itself
                            ' moves to page 1 of the next book and all of its pages count toward
                            ' the new books. For example, page 105, max 100, 3 pages gives
                            ' actualValue 3, next page 4.
                            If CInt(currentPageNumber) > maxPages Then
                                info.DocumentBookNumber = CInt(currentBookNumber) + 1
                                info.DocumentPageNumber = "1"
                                actualValue = pages
                            Else
                                actualValue = pages - leftOverPages
                            End If
                            ' extraBooksNeeded is dependant on the value of actualValue.
                            ' The number of books that the document should cover can be found by taking the whole number of "actualValue / maxpages". It indicates how many actual books the document must be split into.
                            ' Any remainder from the step above indicates the page that the next book will roll over to for the next available page.
                            Dim extraBooksNeeded As Integer = Math.Floor(CInt(actualValue) / CInt(maxPages))
                            ' Whole books filled by the spilled pages are skipped. For example,
                            ' page 100, max 100, 250 pages gives leftOverPages 1, actualValue 249
                            ' and extraBooksNeeded 2. The next book is then current + 3, and the
                            ' next page is 250 - 1 - 200 + 1 = 50. maxPages must be above zero
                            ' here, since a zero divisor gives an infinite quotient whose
                            ' conversion to Integer throws.
                            info.BookTypeNextBookNumber += extraBooksNeeded
                            info.BookTypeNextAvailablePage = pages - If(leftOverPages > 0, leftOverPages, 0) - (extraBooksNeeded * maxPages) + 1
                        Else
                            ' For increment types other than pages, the document is treated as
                            ' taking page 1 of the next book, so the following document starts at
                            ' page 2.
                            info.BookTypeNextBookNumber = CInt(currentBookNumber) + 1
                            info.BookTypeNextAvailablePage = 2
                        End If
                    Else
                        ' The document only reached the limit, so the next document starts a fresh
                        ' book at page 1.
                        info.BookTypeNextBookNumber = CInt(currentBookNumber) + 1
                        info.BookTypeNextAvailablePage = 1
                    End If


                    info.BookNumberRolled = True
                Else
                    ' With neither overage nor spanning allowed, a full book always rolls to the
                    ' next book at page 1.
                    info.BookTypeNextBookNumber = CInt(currentBookNumber) + 1
                    info.BookTypeNextAvailablePage = 1

                    info.BookNumberRolled = True
                End If
            Else
                ' This branch is reached with the limit met only when autoRoll is False. When
                ' autoRoll is True and the limit is not met, neither flag is set and the defaults
                ' stand. When the document runs past the limit, it is moved to page 1 of the next
                ' book. The next free page follows its page count: for example, 5 pages gives 6,
                ' while other increment types give 2.
                If exceedsMaxLimit Then

                    info.BookTypeNextBookNumber = CInt(currentBookNumber) + 1
                    ' Change necessary for Book&Page
                    If incrementType = IncrementTypes.Pages Then
                        info.BookTypeNextAvailablePage = pages + 1
                    Else
                        info.BookTypeNextAvailablePage = 2
                    End If

                    info.BookNumberRolled = True
                    info.DocumentBookNumber = info.BookTypeNextBookNumber.ToString
                    info.DocumentPageNumber = "1"
                    ' If the moved document fills the whole new book, the sequence rolls again.
                    ' For example, with maxPages 100 and 120 pages, the next page would be 121, so
                    ' the next book becomes current + 2 at page 1.
                    If info.BookTypeNextAvailablePage > maxPages Then
                        info.BookTypeNextBookNumber += 1
                        info.BookTypeNextAvailablePage = 1
                    End If
                ElseIf meetsMaxLimit Then
                    ' Exactly reaching the limit rolls the following document to a new book at
                    ' page 1, while the document keeps its given book and page.
                    info.BookTypeNextBookNumber = CInt(currentBookNumber) + 1
                    info.BookTypeNextAvailablePage = 1

                    info.BookNumberRolled = True
                End If
            End If
        End If

        Return info

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetBookTypesList() As List(Of BookTypeListItem)
        Return _bookTypeDal.Value.GetBookTypesList()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetConsideration(documentId As Integer) As Decimal
        Return _documentDal.Value.GetConsideration(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetMortgageAmount(documentId As Integer) As Decimal
        Return _documentDal.Value.GetMortgageAmount(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetExpirationDate(documentId As Integer) As Date?
        Return _documentDal.Value.GetExpirationDate(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetCustomFieldInformationByDocumentId(documentIds As List(Of Integer)) As List(Of CustomFieldResult)
        ' Like the next method, this creates its own CustomFieldsDal per call from
        ' _connectionString.
        Dim cfDal = New CustomFieldsDal(_connectionString)
        Return cfDal.GetCustomFieldInformationByDocumentId(documentIds)
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetCustomFieldValue(documentId As Long, fieldId As Integer) As CustomFieldResult
        Dim cfDal = New CustomFieldsDal(_connectionString)
        Return cfDal.GetCustomFieldValue(documentId, fieldId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDepartmentID(documentId As Integer) As Integer
        Return _documentDal.Value.GetDepartmentID(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDocumentClasses(documentId As Integer) As List(Of BrateNo.Common.POCO.DocumentClass)
        ' The list holds the single documentId, because the DAL call takes a list of document ids.
        Dim departmentIds = New List(Of Integer)
        departmentIds.Add(documentId)

        Return _documentClassDal.Value.GetClassesByDocumentId(departmentIds)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetDocumentCollateralInformationByDocumentId(documentIds As List(Of Integer)) As List(Of CollateralInformation)
        Return _collateralDal.Value.GetCollateralInformationByDocumentId(documentIds)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDocumentEntity(documentId As Integer, includeDocInstruments As Boolean) As DocumentEntity
        Return _documentDal.Value.GetDocumentEntity(documentId, includeDocInstruments)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDocumentEntityByNumber(documentNumber As String, departmentFilter As Integer?, includeDocInstruments As Boolean) As DocumentEntity
        Return _documentDal.Value.GetDocumentEntityByNumber(documentNumber, departmentFilter, includeDocInstruments)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDocumentIDForEPackageAndSequence(packageNumber As String, documentSequence As Integer, eVendorID As Integer) As Long
        ' Two steps: the package number is resolved to its id for the given vendor, and then the
        ' document at that sequence within the package is looked up.
        Dim eDal = New ERecordingDal(_connectionString)
        Dim ePackageID = eDal.GetEPackageIDFromNumberAndVendor(packageNumber, eVendorID)

        Return _documentDal.Value.GetDocumentIDForEPackageAndSequence(ePackageID, documentSequence)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDocumentIdsWithNumbers(criteria As DocumentSearchCriteria(Of MinimalDocumentSearchResult)) As List(Of DocumentIDWithNumber)
        Return _documentDal.Value.GetDocumentIdsWithNumbers(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDocumentIdByNumber(documentNumber As String) As Long

        Return _documentDal.Value.GetDocumentIdByNumber(documentNumber)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDocumentIdByNumberAndDepartment(documentNumber As String, departmentID As Integer) As Long
        Return _documentDal.Value.GetDocumentIdByNumberAndDepartment(documentNumber, departmentID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetDocumentNumberForDocumentID(documentId As Integer) As String
        Return _documentDal.Value.GetDocumentNumberForDocumentID(documentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetReturnMethods() As List(Of DocumentReturnMethod)
        Return _documentDal.Value.GetReturnMethods()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalPassThrough)>
    Public Function GetSources() As List(Of DocumentSource)
        Return _documentDal.Value.GetSources()
    End Function

End Class
