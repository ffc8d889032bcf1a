Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.DataAccess.Data

Namespace DAL

    ''' <summary>
    ''' The documents, instruments and historical index listings the iDoc export and the record sync
    ''' queue read.
    ''' </summary>
    Partial Public Class iDocExportDal

        ''' <summary>
        ''' Ids of the documents of iDoc departments and instruments changed (or with an image changed)
        ''' since the last sync; every such document when there was no sync yet or all are asked for.
        ''' The validated filter keeps validated documents only.
        ''' </summary>
        Public Function GetNewAndChangedDocumentIdsForiDocExport(criteria As iDocExportCriteria) As List(Of Integer)
            ' The context lives only for this call, and ToList at the end runs the query before it
            ' is disposed.
            Using ctx As New BrateNoDataContext(_connectionString)
                ' All joins are inner joins, so only documents with a primary instrument row, an
                ' existing instrument and an existing department can appear. An ExportToiDoc with
                ' no value counts as exported for both the instrument and the department; only an
                ' explicit False leaves a document out.
                Dim query = From document In ctx.DocumentEntities
                            Join docInstrument In ctx.DocumentInstrumentEntities On document.DocumentId Equals docInstrument.DocumentId
                            Join instrument In ctx.InstrumentEntities On docInstrument.InstrumentId Equals instrument.InstrumentId
                            Join department In ctx.DepartmentEntities On document.DepartmentId Equals department.DepartmentId
                            Where docInstrument.IsPrimary AndAlso
                                  (Not instrument.ExportToiDoc.HasValue OrElse instrument.ExportToiDoc.Value) AndAlso
                                  (Not department.ExportToiDoc.HasValue OrElse department.ExportToiDoc.Value)
                            Select document

                ' The validated filter is added to the same query and combines with the change
                ' filter below. Any other option leaves validation unchecked.
                If criteria.FilterOption = iDocExportFilterOptions.Validated Then
                    query = query.Where(Function(document) document.ValidatedDate.HasValue)
                End If

                ' The change filter applies only when a last sync time exists and ExportAll was
                ' not chosen. A document counts as changed when it or any of its images was
                ' modified at or after that time. A document untouched since the last sync but
                ' with a newly changed page image is therefore still returned. A document or image
                ' with no modified time cannot match through its own side.
                If criteria.LastSyncDateTime.HasValue AndAlso criteria.FilterOption <> iDocExportFilterOptions.ExportAll Then
                    ' Reading the value into a plain local lets the query take it as a parameter.
                    Dim lastSync As Date = criteria.LastSyncDateTime.Value
                    query = query.Where(Function(document) (document.LastModifiedDateTime.HasValue AndAlso document.LastModifiedDateTime.Value >= lastSync) OrElse
                                            ctx.ImageEntities.Any(Function(image) image.DocumentId = document.DocumentId AndAlso image.LastModified.HasValue AndAlso image.LastModified.Value >= lastSync))
                End If

                ' The whole filter runs as one database query, and the ids come back in ascending
                ' order.
                Return query.OrderBy(Function(document) document.DocumentId).Select(Function(document) document.DocumentId).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The documents with everything the export writes: parties, legals, related documents,
        ''' assessor numbers, collateral, classes, fees, custom fields and images.
        ''' </summary>
        Public Function GetDocumentsForiDocSync(documentIds As List(Of Integer)) As List(Of Document)
            Dim documents As List(Of iDocEportTemporaryDocumentResult)
            Using ctx As New BrateNoDataContext(_connectionString)
                ' The primary instrument is an inner join, so a document without one, or one not
                ' in documentIds, is left out. Book type, department and field group are left
                ' joins: when one is missing, the matching name column is Nothing rather than the
                ' row being dropped. ToList runs the query before the context closes.
                Dim rows = (From document In ctx.DocumentEntities
                            Join docInstrument In ctx.DocumentInstrumentEntities On document.DocumentId Equals docInstrument.DocumentId
                            Join instrument In ctx.InstrumentEntities On docInstrument.InstrumentId Equals instrument.InstrumentId
                            Group Join bookType In ctx.BookTypeEntities On instrument.BookTypeId Equals bookType.BookTypeId Into foundBookTypes = Group
                            From bookType In foundBookTypes.DefaultIfEmpty()
                            Group Join department In ctx.DepartmentEntities On document.DepartmentId Equals department.DepartmentId Into foundDepartments = Group
                            From department In foundDepartments.DefaultIfEmpty()
                            Group Join fieldGroup In ctx.CustomFieldGroupEntities On instrument.FieldGroupId Equals fieldGroup.FieldGroupID Into foundGroups = Group
                            From fieldGroup In foundGroups.DefaultIfEmpty()
                            Where docInstrument.IsPrimary AndAlso documentIds.Contains(document.DocumentId)
                            Select document, docInstrument, instrument,
                                BookTypeName = bookType.TypeName, DepartmentName = department.DepartmentName,
                                GroupName = fieldGroup.GroupName, TabName = fieldGroup.TabName).ToList()

                ' The mapping runs in memory. Pages, Consideration and MortgageAmount become empty
                ' strings when absent. Restricted and IsInstrumentRestricted both come from the
                ' instrument, and FieldGroupID falls back to 0.
                documents = rows.Select(Function(row) New iDocEportTemporaryDocumentResult With {
                    .DocumentId = row.document.DocumentId,
                    .Number = row.document.DocumentNumber,
                    .RecordDateTime = row.document.DateRecorded,
                    .Type = row.instrument.Name,
                    .Pages = If(row.document.Pages.HasValue, row.document.Pages.ToString(), String.Empty),
                    .Department = row.DepartmentName,
                    .ReleasedBy = row.document.ReleasedBy,
                    .BookType = row.BookTypeName,
                    .Book = row.docInstrument.Book,
                    .Page = row.docInstrument.Page,
                    .VolCert = row.docInstrument.VolCert,
                    .DocumentDate = row.document.DocumentDate,
                    .ReturnTo = row.document.ReturnTo,
                    .ReturnAddress1 = row.document.ReturnAddressLine1,
                    .ReturnAddress2 = row.document.ReturnAddressLine2,
                    .ReturnCity = row.document.ReturnCity,
                    .ReturnState = row.document.ReturnState,
                    .ReturnZip = row.document.ReturnZip,
                    .ReturnDate = row.document.DateReturned,
                    .ValidatedDate = row.document.ValidatedDate,
                    .Notes = row.document.Notes,
                    .Consideration = If(row.document.Consideration.HasValue, row.document.Consideration.ToString(), String.Empty),
                    .Description = row.document.UCCDescription,
                    .FileNumber = row.document.FileNumber,
                    .Restricted = row.instrument.Restricted,
                    .MortgageAmount = If(row.document.MortgageAmount.HasValue, row.document.MortgageAmount.ToString(), String.Empty),
                    .ExpirationDate = row.document.ExpirationDate,
                    .InstrumentId = row.instrument.InstrumentId,
                    .InstrumentName = row.instrument.Name,
                    .IsInstrumentRestricted = row.instrument.Restricted,
                    .FieldGroupID = row.instrument.FieldGroupId.GetValueOrDefault(),
                    .FieldGroupName = row.GroupName,
                    .TabName = row.TabName}).ToList()
            End Using

            ' An empty batch returns here, so none of the loaders run for it.
            If Not documents.Any() Then Return New List(Of Document)

            ' Each loader carries only some of the earlier loads over, so they run in this order.
            documents = _LoadCustomFields(documents)
            documents = _LoadParties(documents)
            documents = _LoadLegals(documents)
            ' _LoadRelatedDocs copies Parties and Legals forward, so it has to follow _LoadParties
            ' and _LoadLegals.
            documents = _LoadRelatedDocs(documents)
            documents = _LoadAssessorNumbers(documents)
            documents = _LoadCollateralInformation(documents)
            documents = _LoadClasses(documents)
            documents = _LoadFees(documents)
            documents = _LoadImages(documents)

            ' Each working result becomes one sync Document, in the order the loaders left them.
            Return documents.Select(Function(item) _ToSyncDocument(item)).ToList()
        End Function

        ''' <summary>
        ''' Converts a working result into the export model, turning dates into text and missing
        ''' lists into empty ones.
        ''' </summary>
        Private Function _ToSyncDocument(item As iDocEportTemporaryDocumentResult) As Document
            ' Missing Images give an empty list, and null entries are dropped. DocumentNumber is
            ' set on the image objects themselves, so the same instances held by item change too.
            Dim images = If(item.Images, Enumerable.Empty(Of DocumentImage)()).Where(Function(image) image IsNot Nothing).ToList()
            For Each image In images
                image.DocumentNumber = item.Number
            Next
            ' Every date except ExpirationDate goes through _DateText and keeps both date and
            ' time; ExpirationDate uses the short date form. Fees and CustomFields pass through
            ' unchanged, while every list goes through _ListOf.
            Return New Document With {
                .DocumentId = item.DocumentId,
                .Number = item.Number,
                .RecordDateTime = _DateText(item.RecordDateTime),
                .Type = item.Type,
                .Pages = item.Pages,
                .Department = item.Department,
                .ReleasedBy = item.ReleasedBy,
                .BookType = item.BookType,
                .Book = item.Book,
                .Page = item.Page,
                .VolCert = item.VolCert,
                .DocumentDate = _DateText(item.DocumentDate),
                .ReturnTo = item.ReturnTo,
                .ReturnToAddress1 = item.ReturnAddress1,
                .ReturnToAddress2 = item.ReturnAddress2,
                .ReturnCity = item.ReturnCity,
                .ReturnState = item.ReturnState,
                .ReturnZip = item.ReturnZip,
                .ReturnDate = _DateText(item.ReturnDate),
                .ValidatedDate = _DateText(item.ValidatedDate),
                .Notes = item.Notes,
                .Consideration = item.Consideration,
                .Description = item.Description,
                .FileNumber = item.FileNumber,
                .Restricted = item.Restricted.ToString(),
                .MortgageAmount = item.MortgageAmount,
                .ExpirationDate = If(item.ExpirationDate.HasValue, item.ExpirationDate.Value.ToShortDateString(), String.Empty),
                .InstrumentId = item.InstrumentId,
                .InstrumentName = item.InstrumentName,
                .IsInstrumentRestricted = item.IsInstrumentRestricted,
                .CustomFields = item.CustomFields,
                .Parties = _ListOf(item.Parties),
                .Legals = _ListOf(item.Legals),
                .RelatedDocuments = _ListOf(item.RelatedDocuments),
                .Assessors = _ListOf(item.Assessors),
                .Collaterals = _ListOf(item.Collaterals),
                .Classes = _ListOf(item.Classes),
                .Fees = item.Fees,
                .Images = images}
        End Function

        ''' <summary>
        ''' Nothing gives an empty string; a value uses Date's default ToString, which follows the
        ''' current culture.
        ''' </summary>
        Private Shared Function _DateText(value As Date?) As String
            Return If(value.HasValue, value.Value.ToString(), String.Empty)
        End Function

        ''' <summary>
        ''' Turns a missing sequence into an empty list and removes null entries, so the export
        ''' never carries Nothing for these lists.
        ''' </summary>
        Private Shared Function _ListOf(Of T As Class)(items As IEnumerable(Of T)) As List(Of T)
            Return If(items, Enumerable.Empty(Of T)()).Where(Function(item) item IsNot Nothing).ToList()
        End Function

        ''' <summary>
        ''' The instruments exported to iDoc, one entry per instrument group they belong to (none: a
        ''' blank group).
        ''' </summary>
        Public Function GetInstrumentsForiDocExport() As iDocExportInstruments
            Using ctx As New BrateNoDataContext(_connectionString)
                ' Both joins are left joins, so there is one row per group membership: an
                ' instrument in two groups appears twice, and one in no group appears once with
                ' GroupName Nothing. Instruments with no ExportToiDoc value are included, and rows
                ' are ordered by instrument name.
                Dim rows = (From instrument In ctx.InstrumentEntities
                            Group Join member In ctx.InstrumentGroupInstrumentEntities On instrument.InstrumentId Equals member.InstrumentId Into foundMembers = Group
                            From member In foundMembers.DefaultIfEmpty()
                            Group Join instrumentGroup In ctx.InstrumentGroupEntities On member.InstrumentGroupId Equals instrumentGroup.InstrumentGroupId Into foundGroups = Group
                            From instrumentGroup In foundGroups.DefaultIfEmpty()
                            Where Not instrument.ExportToiDoc.HasValue OrElse instrument.ExportToiDoc.Value
                            Order By instrument.Name
                            Select instrument.Name, GroupName = instrumentGroup.Name).ToList()
                ' A missing group name becomes an empty string, which is the blank group.
                Return New iDocExportInstruments With {
                    .Instruments = rows.Select(Function(row) New Instrument With {.Name = row.Name, .Group = If(row.GroupName, String.Empty)}).ToList()}
            End Using
        End Function

        ''' <summary>
        ''' The historical index listings with their images.
        ''' </summary>
        Public Function GetHistoricalIndexListingsForIdocSync(listingIds As List(Of Integer)) As List(Of HistoricalIndex)
            Using ctx As New BrateNoDataContext(_connectionString)
                ' Listings are loaded in one query; an id with no listing simply produces no
                ' entry.
                Dim listings = (From listing In ctx.HistoricalIndexListingEntities
                                Where listingIds.Contains(listing.HistoricalIndexListingId)
                                Select listing).ToList()
                ' All images of the requested listings come in one query ordered by page and are
                ' split per listing in memory below, where Where keeps that page order.
                Dim images = (From image In ctx.HistoricalIndexImageEntities
                              Where listingIds.Contains(image.HistoricalIndexListingId)
                              Order By image.PageNumber
                              Select image).ToList()
                ' Restricted falls back to its default when not set. Each listing gets its own new
                ' image list, which is empty when it has no images.
                Return listings.Select(Function(listing) New HistoricalIndex With {
                    .MelriBexListingId = listing.HistoricalIndexListingId,
                    .Name = listing.Name,
                    .ParentId = listing.ParentId,
                    .Restricted = listing.Restricted.GetValueOrDefault(),
                    .Removed = listing.Removed,
                    .LastModDate = listing.LastModifiedDateTime,
                    .Images = images.Where(Function(image) image.HistoricalIndexListingId = listing.HistoricalIndexListingId).
                        Select(Function(image) New HistoricalIndexImage With {
                            .HistoricalIndexImageId = image.HistoricalIndexImageId,
                            .HistoricalIndexListingId = image.HistoricalIndexListingId,
                            .Filename = image.FileName,
                            .RelativePath = image.RelativePath,
                            .Page = image.PageNumber.ToString(),
                            .LastModified = image.LastModifiedDateTime}).ToList()}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' Stores the given time as the image's last modified time; the change is written in this
        ''' method's own context.
        ''' </summary>
        Public Sub UpdateHistoricalIndexImageLastModDate(imageId As Integer, modDate As Date)
            Using ctx As New BrateNoDataContext(_connectionString)
                'Mark the image as sync'ed to iDoc
                Dim image = ctx.HistoricalIndexImageEntities.SingleOrDefault(Function(item) item.HistoricalIndexImageId = imageId)
                ' If no image has this id, nothing changes and nothing is saved; SingleOrDefault
                ' above throws if more than one image has it.
                If image IsNot Nothing Then
                    image.LastModifiedDateTime = modDate
                    ' This image is the only entity this context has changed, so SaveChanges
                    ' writes just this row.
                    ctx.SaveChanges()
                End If
            End Using
        End Sub

    End Class

End Namespace
