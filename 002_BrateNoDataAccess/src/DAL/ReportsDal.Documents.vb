Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.Reports
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.DesignerObjects
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class ReportsDal

#Region "Document listing reports"

        ''' <summary>
        ''' A document with its primary instrument and the names, classes, instrument groups and image
        ''' counts the listing reports filter and show.
        ''' </summary>
        Private Class ReportDocumentRow
            ''' <summary>
            ''' The document row itself, loaded in the same context as the other fields.
            ''' </summary>
            Public Document As DocumentEntity
            ''' <summary>
            ''' The primary instrument link, which holds the book, page and volume/certificate the
            ''' reports print.
            ''' </summary>
            Public DocInstrument As DocumentInstrumentEntity
            Public Instrument As InstrumentEntity
            ''' <summary>
            ''' Nothing when the document has no department or its id matches no department row.
            ''' </summary>
            Public DepartmentName As String
            ''' <summary>
            ''' Nothing when the instrument has no book type or its id matches no book type row.
            ''' </summary>
            Public BookTypeName As String
            ''' <summary>
            ''' Only classes with a value; null ClassId rows are skipped.
            ''' </summary>
            Public ClassIds As List(Of Integer)
            ''' <summary>
            ''' Every instrument group that contains the document's primary instrument, which may be
            ''' none.
            ''' </summary>
            Public InstrumentGroupIds As List(Of Integer)
            ''' <summary>
            ''' An image whose type is missing counts as public, because the left join below yields
            ''' no type and IsPrivate then defaults to False.
            ''' </summary>
            Public PublicImages As Integer
            Public PrivateImages As Integer
        End Class

        ''' <summary>
        ''' The documents recorded in the range (either end may be open) with their primary instrument.
        ''' </summary>
        Private Function _GetReportDocumentRows(dataContext As BrateNoDataContext, recordedFrom As Date?, recordedTo As Date?, Optional documentIds As List(Of Integer) = Nothing) As List(Of ReportDocumentRow)
            ' Only documents with a primary instrument link appear, so a document without one is
            ' absent from every report built on these rows. A document with two primary links
            ' appears twice.
            Dim query = From document In dataContext.DocumentEntities
                        Join docInstrument In dataContext.DocumentInstrumentEntities On document.DocumentId Equals docInstrument.DocumentId
                        Join instrument In dataContext.InstrumentEntities On docInstrument.InstrumentId Equals instrument.InstrumentId
                        Where docInstrument.IsPrimary
                        Select document, docInstrument, instrument
            ' Both ends are inclusive. A document with a null DateRecorded fails either SQL
            ' comparison, so any bound excludes it. A bound at midnight excludes documents
            ' recorded later that same day.
            If recordedFrom.HasValue Then
                Dim fromDate = recordedFrom.Value
                query = query.Where(Function(row) row.document.DateRecorded >= fromDate)
            End If
            If recordedTo.HasValue Then
                Dim toDate = recordedTo.Value
                query = query.Where(Function(row) row.document.DateRecorded <= toDate)
            End If
            ' Nothing means no id filter, but an empty list matches nothing.
            If documentIds IsNot Nothing Then
                query = query.Where(Function(row) documentIds.Contains(row.document.DocumentId))
            End If
            ' Everything below runs in memory on this result, so the later lookups match by loops
            ' rather than by SQL.
            Dim rows = query.ToList()
            Dim ids = rows.Select(Function(row) row.document.DocumentId).ToList()
            ' Departments, book types and instrument-group links are loaded whole. Classes and
            ' images are limited to the loaded document ids.
            Dim departments = dataContext.DepartmentEntities.ToList()
            Dim bookTypes = dataContext.BookTypeEntities.ToList()
            Dim classes = dataContext.DocumentClassEntities.Where(Function(item) ids.Contains(item.DocumentId)).ToList()
            Dim groups = dataContext.InstrumentGroupInstrumentEntities.ToList()
            ' A group join with DefaultIfEmpty is a left join: images without a matching type are
            ' kept with IsPrivate False. Images with a null DocumentId match no id.
            Dim images = (From image In dataContext.ImageEntities
                          Where ids.Contains(image.DocumentId.Value)
                          Group Join imageType In dataContext.ImageTypeEntities On image.ImageTypeId Equals imageType.ImageTypeId Into foundTypes = Group
                          From imageType In foundTypes.DefaultIfEmpty()
                          Select image.DocumentId, IsPrivate = If(imageType Is Nothing, False, imageType.IsPrivate)).ToList()
            ' Each lookup scans its whole in-memory list for every row, so the work grows with the
            ' row count times the list sizes.
            Return rows.Select(Function(row) New ReportDocumentRow With {
                .Document = row.document,
                .DocInstrument = row.docInstrument,
                .Instrument = row.instrument,
                .DepartmentName = departments.Where(Function(item) row.document.DepartmentId.HasValue AndAlso item.DepartmentId = row.document.DepartmentId.Value).Select(Function(item) item.DepartmentName).FirstOrDefault(),
                .BookTypeName = bookTypes.Where(Function(item) row.instrument.BookTypeId.HasValue AndAlso item.BookTypeId = row.instrument.BookTypeId.Value).Select(Function(item) item.TypeName).FirstOrDefault(),
                .ClassIds = classes.Where(Function(item) item.DocumentId = row.document.DocumentId AndAlso item.ClassId.HasValue).Select(Function(item) item.ClassId.Value).ToList(),
                .InstrumentGroupIds = groups.Where(Function(item) item.InstrumentId = row.instrument.InstrumentId).Select(Function(item) item.InstrumentGroupId).ToList(),
                .PublicImages = images.Where(Function(item) item.DocumentId = row.document.DocumentId AndAlso Not item.IsPrivate).Count(),
                .PrivateImages = images.Where(Function(item) item.DocumentId = row.document.DocumentId AndAlso item.IsPrivate).Count()}).ToList()
        End Function

        ''' <summary>
        ''' The number range (either end may be open, compared as text), the classes, instrument
        ''' groups and book types (any one of each list) and the department.
        ''' </summary>
        Private Shared Function _FilterReportDocumentRows(rows As List(Of ReportDocumentRow), numberFrom As String, numberTo As String, classIds As List(Of Integer),
                                                          instrumentGroupIds As List(Of Integer), bookTypeIds As List(Of Integer), departmentId As Integer?) As List(Of ReportDocumentRow)
            ' Numbers compare as ordinal text, ignoring case, not as numbers. For example, with
            ' numberFrom "99", "100" is excluded because '1' sorts before '9'. An empty or Nothing
            ' list skips its test. A class or group filter needs one shared id. A department of 0
            ' or less means any department, while a document with no department fails a real
            ' department filter.
            Return rows.Where(Function(row) (String.IsNullOrWhiteSpace(numberFrom) OrElse String.Compare(row.Document.DocumentNumber, numberFrom, StringComparison.OrdinalIgnoreCase) >= 0) AndAlso
                                            (String.IsNullOrWhiteSpace(numberTo) OrElse String.Compare(row.Document.DocumentNumber, numberTo, StringComparison.OrdinalIgnoreCase) <= 0) AndAlso
                                            (classIds Is Nothing OrElse Not classIds.Any() OrElse row.ClassIds.Intersect(classIds).Any()) AndAlso
                                            (instrumentGroupIds Is Nothing OrElse Not instrumentGroupIds.Any() OrElse row.InstrumentGroupIds.Intersect(instrumentGroupIds).Any()) AndAlso
                                            (bookTypeIds Is Nothing OrElse Not bookTypeIds.Any() OrElse (row.Instrument.BookTypeId.HasValue AndAlso bookTypeIds.Contains(row.Instrument.BookTypeId.Value))) AndAlso
                                            (Not departmentId.HasValue OrElse departmentId.Value <= 0 OrElse row.Document.DepartmentId = departmentId.Value)).ToList()
        End Function

        ''' <summary>
        ''' Per department (and year of recording when asked), the documents and their public and
        ''' private images.
        ''' </summary>
        Public Function GetDocumentAndImagesCountReportData(criteria As DocumentAndImagesCountReportCriteria) As List(Of DocumentAndImagesCountReportItem)
            ' Rows are loaded and filtered inside the context. The flags below then filter the
            ' in-memory list after the context is closed.
            Dim rows As List(Of ReportDocumentRow)
            Using dataContext As New BrateNoDataContext(_connectionString)
                rows = _FilterReportDocumentRows(_GetReportDocumentRows(dataContext, criteria.DateFrom, criteria.DateTo), criteria.DocumentNumberFrom, criteria.DocumentNumberTo,
                                                 criteria.DocumentClassFilters, criteria.InstrumentGroupFilters, criteria.BookTypeFilters, criteria.DepartmentFilter)
            End Using
            ' The image filter and the restricted filter apply only to this report and the
            ' page-mismatch report.
            If criteria.ExcludeDocsWithoutImage Then rows = rows.Where(Function(row) row.PublicImages + row.PrivateImages > 0).ToList()
            If criteria.ExcludeRestricted Then rows = rows.Where(Function(row) Not row.Instrument.Restricted).ToList()
            ' When GroupByYear is off, Year is 0 for every row, so each department forms one
            ' group. A document with no record date falls in year 1. Rows with a Nothing
            ' department group together and sort first.
            Return rows.GroupBy(Function(row) New With {Key row.DepartmentName, Key .Year = If(criteria.GroupByYear, row.Document.DateRecorded.GetValueOrDefault().Year, 0)}).
                OrderBy(Function(grouping) grouping.Key.DepartmentName).ThenBy(Function(grouping) grouping.Key.Year).
                Select(Function(grouping) New DocumentAndImagesCountReportItem With {
                    .DeptName = grouping.Key.DepartmentName,
                    .ImageYear = grouping.Key.Year,
                    .DocumentsCount = grouping.Count(),
                    .PublicImagesCount = grouping.Sum(Function(row) row.PublicImages),
                    .PrivateImagesCount = grouping.Sum(Function(row) row.PrivateImages),
                    .ImagesCount = grouping.Sum(Function(row) row.PublicImages + row.PrivateImages),
                    .ExtraImagesCount = grouping.Sum(Function(row) Math.Max(0, row.PublicImages + row.PrivateImages - row.Document.Pages.GetValueOrDefault()))}).ToList()
        End Function

        ''' <summary>
        ''' The documents of the range not validated yet.
        ''' </summary>
        Public Function GetDocumentsNotValidatedReportData(criteria As DocumentsNotValidatedReportCriteria) As List(Of DocumentsNotValidatedReportItem)
            Dim rows As List(Of ReportDocumentRow)
            Using dataContext As New BrateNoDataContext(_connectionString)
                rows = _FilterReportDocumentRows(_GetReportDocumentRows(dataContext, criteria.DateFrom, criteria.DateTo), criteria.DocumentNumberFrom, criteria.DocumentNumberTo,
                                                 criteria.DocumentClassFilters, criteria.InstrumentGroupFilters, criteria.BookTypeFilters, criteria.DepartmentFilter)
            End Using
            ' A null ValidatedDate marks a document as not validated. Null record dates sort
            ' first.
            Return rows.Where(Function(row) Not row.Document.ValidatedDate.HasValue).
                OrderBy(Function(row) row.Document.DateRecorded).ThenBy(Function(row) row.Document.DocumentNumber).
                Select(Function(row) New DocumentsNotValidatedReportItem With {
                    .RecordDateTime = row.Document.DateRecorded.GetValueOrDefault(),
                    .DocNumber = row.Document.DocumentNumber,
                    .InstrumentName = row.Instrument.Name}).ToList()
        End Function

        ''' <summary>
        ''' The documents of the range whose page count differs from their images.
        ''' </summary>
        Public Function GetPageMismatchReportData(criteria As PageMismatchesReportCriteria) As List(Of PageMismatchesReportItem)
            Dim rows As List(Of ReportDocumentRow)
            Using dataContext As New BrateNoDataContext(_connectionString)
                rows = _FilterReportDocumentRows(_GetReportDocumentRows(dataContext, criteria.DateFrom, criteria.DateTo), criteria.DocumentNumberFrom, criteria.DocumentNumberTo,
                                                 criteria.DocumentClassFilters, criteria.InstrumentGroupFilters, criteria.BookTypeFilters, criteria.DepartmentFilter)
            End Using
            If criteria.ExcludeDocsWithoutImage Then rows = rows.Where(Function(row) row.PublicImages + row.PrivateImages > 0).ToList()
            If criteria.ExcludeRestricted Then rows = rows.Where(Function(row) Not row.Instrument.Restricted).ToList()
            ' A null page count counts as 0. A document with images but no page count is therefore
            ' listed, while one with 0 pages and no images is not.
            Return rows.Where(Function(row) row.Document.Pages.GetValueOrDefault() <> row.PublicImages + row.PrivateImages).
                OrderBy(Function(row) row.Document.DocumentNumber).
                Select(Function(row) New PageMismatchesReportItem With {
                    .DocNumber = row.Document.DocumentNumber,
                    .RecordDateTime = row.Document.DateRecorded.GetValueOrDefault(),
                    .InstrumentName = row.Instrument.Name,
                    .Pages = row.Document.Pages.GetValueOrDefault(),
                    .ImagesCount = row.PublicImages + row.PrivateImages}).ToList()
        End Function

        ''' <summary>
        ''' One row per document and party the criteria ask for (grantors for the grantor index,
        ''' grantees for the grantee index, the first grantor otherwise), filtered by the criteria.
        ''' </summary>
        Public Function GetIndexReportDocuments(criteria As IndexReportCriteria) As List(Of IndexReportItem)
            ' The ranges of the listing reports are not applied here. Filtering happens on the
            ' intermediate items through the criteria's expression instead.
            Dim rows As List(Of ReportDocumentRow)
            Dim parties As List(Of PartyEntity)
            Dim legalDocumentIds As List(Of Integer)
            Using dataContext As New BrateNoDataContext(_connectionString)
                rows = _GetReportDocumentRows(dataContext, criteria.StartDate, criteria.EndDate)
                Dim ids = rows.Select(Function(row) row.Document.DocumentId).ToList()
                ' Ordering by SortOrder across all documents keeps each document's parties in sort
                ' order, which is what Take(1) below relies on.
                parties = dataContext.PartyEntities.Where(Function(party) ids.Contains(party.DocumentId)).OrderBy(Function(party) party.SortOrder).ToList()
                ' Distinct ids of documents with at least one legal, used to set HasLegals.
                legalDocumentIds = dataContext.LegalEntities.Where(Function(legal) ids.Contains(legal.DocumentId.Value)).Select(Function(legal) legal.DocumentId.Value).Distinct().ToList()
            End Using
            ' Grantees are used only for the grantee index. Every other report uses grantors.
            Dim partyType = If(criteria.GranteeReport, PartyTypes.Grantee, PartyTypes.Grantor)
            ' Each document is crossed with its parties, classes and groups. A document with 2
            ' grantors, 3 classes and 1 group gives 6 rows. Cast to Integer? lets DefaultIfEmpty
            ' yield Nothing instead of 0, so a document with no party, class or group still gives
            ' one row. The filter below then tests each combination, so a document passes a class
            ' filter when any of its classes matches.
            Dim items = (From row In rows
                         From party In parties.Where(Function(item) item.DocumentId = row.Document.DocumentId AndAlso item.PartyType = partyType).
                                               Take(If(criteria.GrantorReport OrElse criteria.GranteeReport, Integer.MaxValue, 1)).DefaultIfEmpty()
                         From classId In row.ClassIds.Cast(Of Integer?)().DefaultIfEmpty()
                         From groupId In row.InstrumentGroupIds.Cast(Of Integer?)().DefaultIfEmpty()
                         Select row, Intermediate = New GrantorAndGranteeIndexReportIntermediateItem With {
                             .DocumentID = row.Document.DocumentId,
                             .DocumentNumber = row.Document.DocumentNumber,
                             .RecordDate = row.Document.DateRecorded,
                             .DocumentDate = row.Document.DocumentDate,
                             .DepartmentID = row.Document.DepartmentId,
                             .BookTypeID = row.Instrument.BookTypeId,
                             .DocumentClassID = classId,
                             .InstrumentGroupID = groupId,
                             .CreatorID = row.Document.CreatorId,
                             .HasLegals = legalDocumentIds.Contains(row.Document.DocumentId),
                             .InstrumentName = row.Instrument.Name,
                             .PartyID = If(party Is Nothing, 0, party.PartyId),
                             .PartyName = If(party Is Nothing, String.Empty, party.PartyName),
                             .PartyInitial = If(party Is Nothing OrElse String.IsNullOrEmpty(party.PartyName), String.Empty, party.PartyName.Substring(0, 1).ToUpper()),
                             .PartyType = If(party Is Nothing, Nothing, CType(party.PartyType, Integer?))}).ToList()
            ' ToExpression may return Nothing, which means no filter. The expression is compiled
            ' once and reused for every item.
            Dim filter = criteria.ToExpression()
            If filter IsNot Nothing Then
                Dim compiled = filter.Compile()
                items = items.Where(Function(item) compiled(item.Intermediate)).ToList()
            End If
            ' Keeps the first surviving combination per document and party, which collapses the
            ' class and group copies; the 6 rows above become 2. A document without a party has
            ' PartyID 0 and gives one row.
            Dim reportItems = items.GroupBy(Function(item) New With {Key item.Intermediate.DocumentID, Key item.Intermediate.PartyID}).
                Select(Function(grouping) grouping.First()).
                Select(Function(item) New IndexReportItem With {
                    .DocumentID = item.row.Document.DocumentId,
                    .DocumentNumber = item.row.Document.DocumentNumber,
                    .RecordDate = item.row.Document.DateRecorded,
                    .DocumentDate = item.row.Document.DocumentDate,
                    .InstrumentName = item.row.Instrument.Name,
                    .BookType = item.row.BookTypeName,
                    .Book = item.row.DocInstrument.Book,
                    .Page = item.row.DocInstrument.Page,
                    .VolCert = item.row.DocInstrument.VolCert,
                    .Consideration = If(item.row.Document.Consideration.HasValue, FormatCurrency(item.row.Document.Consideration.Value), String.Empty),
                    .MortgageAmount = If(item.row.Document.MortgageAmount.HasValue, FormatCurrency(item.row.Document.MortgageAmount.Value), String.Empty),
                    .ConsiderationMortgage = BrateNo.Common.Core.FormatHelpers.FormatConsiderationMortgageString(item.row.Document.Consideration, item.row.Document.MortgageAmount),
                    .FileNumber = item.row.Document.FileNumber,
                    .ReleasedBy = item.row.Document.ReleasedBy,
                    .UCCDescription = item.row.Document.UCCDescription,
                    .ReturnTo = item.row.Document.ReturnTo,
                    .ReturnToAddress1 = item.row.Document.ReturnAddressLine1,
                    .ReturnToAddress2 = item.row.Document.ReturnAddressLine2,
                    .ReturnCity = item.row.Document.ReturnCity,
                    .ReturnState = item.row.Document.ReturnState,
                    .ReturnZip = item.row.Document.ReturnZip,
                    .Notes = item.row.Document.Notes,
                    .PartyID = item.Intermediate.PartyID,
                    .PartyName = item.Intermediate.PartyName,
                    .PartyInitial = item.Intermediate.PartyInitial}).ToList()
            ' Runs on the deduplicated items, before they are ordered.
            _LoadCollateralsForGranteeGrantorIndexReport(reportItems)
            ' The first-letter ordering takes precedence over the party-name ordering. Without
            ' either, items sort by record date, then by number.
            If criteria.OrderByPartyFirstLetterThenDocNumber Then
                Return reportItems.OrderBy(Function(item) item.PartyInitial).ThenBy(Function(item) item.DocumentNumber).ToList()
            ElseIf criteria.OrderByParty Then
                Return reportItems.OrderBy(Function(item) item.PartyName).ThenBy(Function(item) item.DocumentNumber).ToList()
            End If
            Return reportItems.OrderBy(Function(item) item.RecordDate).ThenBy(Function(item) item.DocumentNumber).ToList()
        End Function

        ''' <summary>
        ''' The grantors or grantees of the documents as the report's party subreports list them.
        ''' </summary>
        Public Function GetPartySubreportItems(documentIds As List(Of Integer), partyType As PartyTypes) As List(Of PartySubreportItem)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' The enum becomes its Integer value before the query, so the predicate compares
                ' plain integers.
                Dim type = CInt(partyType)
                ' ToList runs the ordered query first; the projection into subreport items then
                ' happens in memory.
                Return dataContext.PartyEntities.Where(Function(party) documentIds.Contains(party.DocumentId) AndAlso party.PartyType = type).
                    OrderBy(Function(party) party.DocumentId).ThenBy(Function(party) party.SortOrder).ToList().
                    Select(Function(party) New PartySubreportItem With {.DocID = party.DocumentId, .PartyID = party.PartyId, .PartyName = party.PartyName}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The documents of the criteria with an expiration date, one row per grantor and grantee
        ''' pair of the first parties.
        ''' </summary>
        Public Function GetExpirationReportDocuments(criteria As ExpirationReportCriteria) As List(Of ExpirationReportItem)
            Dim rows As List(Of ReportDocumentRow)
            Dim parties As List(Of PartyEntity)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' No range is given, so every document with a primary instrument is loaded. Those
                ' without an expiration date are dropped in memory.
                rows = _GetReportDocumentRows(dataContext, Nothing, Nothing).Where(Function(row) row.Document.ExpirationDate.HasValue).ToList()
                Dim ids = rows.Select(Function(row) row.Document.DocumentId).ToList()
                parties = dataContext.PartyEntities.Where(Function(party) ids.Contains(party.DocumentId)).OrderBy(Function(party) party.SortOrder).ToList()
            End Using
            ' The parties are sorted by SortOrder, so this returns the party with the lowest
            ' SortOrder of that type, or Nothing. Each document yields exactly one item, with
            ' these first parties.
            Dim firstParty = Function(documentId As Integer, partyType As PartyTypes) parties.FirstOrDefault(Function(party) party.DocumentId = documentId AndAlso party.PartyType = partyType)
            Dim items = rows.Select(Function(row)
                                        Dim grantor = firstParty(row.Document.DocumentId, PartyTypes.Grantor)
                                        Dim grantee = firstParty(row.Document.DocumentId, PartyTypes.Grantee)
                                        Return New ExpirationReportItem With {
                                            .DocumentID = row.Document.DocumentId,
                                            .DocumentNumber = row.Document.DocumentNumber,
                                            .DepartmentID = row.Document.DepartmentId,
                                            .DepartmentName = row.DepartmentName,
                                            .DocumentDate = row.Document.DocumentDate,
                                            .RecordDate = row.Document.DateRecorded,
                                            .ExpirationDate = row.Document.ExpirationDate,
                                            .InstrumentId = row.Instrument.InstrumentId,
                                            .InstrumentName = row.Instrument.Name,
                                            .PartyID = If(grantor Is Nothing, 0, grantor.PartyId),
                                            .Grantor = If(grantor Is Nothing, String.Empty, grantor.PartyName),
                                            .Grantee = If(grantee Is Nothing, String.Empty, grantee.PartyName),
                                            .PartyInitial = If(grantor Is Nothing OrElse String.IsNullOrEmpty(grantor.PartyName), String.Empty, grantor.PartyName.Substring(0, 1).ToUpper())}
                                    End Function).ToList()
            ' The filter tests the finished items, including the grantor and grantee names.
            Dim filter = criteria.ToExpression()
            If filter IsNot Nothing Then items = items.Where(filter.Compile()).ToList()
            Dim ordered As IOrderedEnumerable(Of ExpirationReportItem)
            ' The key is typed Object so that one variable can hold any of the keys. The first set
            ' flag in the order number, grantor, grantee, instrument wins. Without any flag, items
            ' sort by expiration date. Nothing keys sort first.
            Dim key As Func(Of ExpirationReportItem, Object) = Function(item) item.ExpirationDate
            If criteria.OrderByDocNumber Then
                key = Function(item) item.DocumentNumber
            ElseIf criteria.OrderByGrantor Then
                key = Function(item) item.Grantor
            ElseIf criteria.OrderByGrantee Then
                key = Function(item) item.Grantee
            ElseIf criteria.OrderByInstrument Then
                key = Function(item) item.InstrumentName
            End If
            ' Descending reverses whichever key was chosen.
            ordered = If(criteria.OrderDescending, items.OrderByDescending(key), items.OrderBy(key))
            Return ordered.ToList()
        End Function

        ''' <summary>
        ''' The documents recorded in the range of the instrument groups the criteria name (all
        ''' groups when none) that hold the instrument types the criteria name.
        ''' </summary>
        Public Function GetLienSearchReportDocumentIds(criteria As LienSearchReportCriteria) As List(Of Integer)
            Dim rows As List(Of ReportDocumentRow)
            Dim parties As List(Of PartyEntity)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' The range is applied in SQL. Instrument, file number and party filters below run
                ' in memory on the loaded rows and parties.
                rows = _GetReportDocumentRows(dataContext, criteria.BeginDate, criteria.EndDate)
                Dim ids = rows.Select(Function(row) row.Document.DocumentId).ToList()
                parties = dataContext.PartyEntities.Where(Function(party) ids.Contains(party.DocumentId)).ToList()
            End Using
            ' This filter uses instrument ids, not instrument groups. Each filter is skipped when
            ' its list is Nothing or empty.
            If criteria.InstrumentIDFilters IsNot Nothing AndAlso criteria.InstrumentIDFilters.Any() Then
                rows = rows.Where(Function(row) criteria.InstrumentIDFilters.Contains(row.Instrument.InstrumentId)).ToList()
            End If
            If criteria.FileNumberFilters IsNot Nothing AndAlso criteria.FileNumberFilters.Any() Then
                ' File numbers must match whole, ignoring case.
                rows = rows.Where(Function(row) criteria.FileNumberFilters.Any(Function(number) String.Equals(number, row.Document.FileNumber, StringComparison.OrdinalIgnoreCase))).ToList()
            End If
            If criteria.PartyNameFilters IsNot Nothing AndAlso criteria.PartyNameFilters.Any() Then
                ' Matches party names by prefix, ignoring case; a party with no name never
                ' matches. With both type flags set, a single party must pass both type tests.
                rows = rows.Where(Function(row) parties.Any(Function(party) party.DocumentId = row.Document.DocumentId AndAlso
                                                                     (Not criteria.OnlyGrantors OrElse party.PartyType = PartyTypes.Grantor) AndAlso
                                                                     (Not criteria.OnlyGrantees OrElse party.PartyType = PartyTypes.Grantee) AndAlso
                                                                     criteria.PartyNameFilters.Any(Function(name) party.PartyName IsNot Nothing AndAlso party.PartyName.StartsWith(name, StringComparison.OrdinalIgnoreCase)))).ToList()
            End If
            ' Ordered by record date, with null dates first; only the ids are returned.
            Return rows.OrderBy(Function(row) row.Document.DateRecorded).Select(Function(row) row.Document.DocumentId).ToList()
        End Function

        ''' <summary>
        ''' The documents for the lien search report with their first grantor and grantee and fees.
        ''' </summary>
        Public Function GetLienSearchReportDocuments(documentIds As List(Of Integer)) As List(Of LienSearchReportDocumentResult)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Ids with no primary-instrument row are missing from the result.
                Dim rows = _GetReportDocumentRows(dataContext, Nothing, Nothing, documentIds)
                Dim parties = dataContext.PartyEntities.Where(Function(party) documentIds.Contains(party.DocumentId)).OrderBy(Function(party) party.SortOrder).ToList()
                ' Receipt items are loaded to total each document's fees.
                Dim fees = dataContext.ReceiptItemEntities.Where(Function(item) documentIds.Contains(item.DocumentId.Value)).ToList()
                Dim firstParty = Function(documentId As Integer, partyType As PartyTypes) parties.Where(Function(party) party.DocumentId = documentId AndAlso party.PartyType = partyType).Select(Function(party) party.PartyName).FirstOrDefault()
                ' IndexOf keeps the caller's order: ids {7, 3, 9} come back as 7, 3, 9. A
                ' duplicated id sorts at its first position.
                Return rows.OrderBy(Function(row) documentIds.IndexOf(row.Document.DocumentId)).Select(Function(row) New LienSearchReportDocumentResult With {
                    .DocumentId = row.Document.DocumentId,
                    .DocumentNumber = row.Document.DocumentNumber,
                    .RecordDateTime = row.Document.DateRecorded,
                    .DocumentDate = row.Document.DocumentDate,
                    .ReceivedFrom = row.Document.ReceivedFrom,
                    .ReturnTo = row.Document.ReturnTo,
                    .ReturnToAddress1 = row.Document.ReturnAddressLine1,
                    .ReturnToAddress2 = row.Document.ReturnAddressLine2,
                    .ReturnCity = row.Document.ReturnCity,
                    .ReturnState = row.Document.ReturnState,
                    .ReturnZip = row.Document.ReturnZip,
                    .FileNumber = row.Document.FileNumber,
                    .Consideration = If(row.Document.Consideration.HasValue, FormatCurrency(row.Document.Consideration.Value), String.Empty),
                    .MortgageAmount = If(row.Document.MortgageAmount.HasValue, FormatCurrency(row.Document.MortgageAmount.Value), String.Empty),
                    .UCCDescription = row.Document.UCCDescription,
                    .Pages = row.Document.Pages,
                    .Notes = row.Document.Notes,
                    .PartyName = firstParty(row.Document.DocumentId, PartyTypes.Grantor),
                    .Book = row.DocInstrument.Book,
                    .Page = row.DocInstrument.Page,
                    .VolCert = row.DocInstrument.VolCert,
                    .InstrumentName = row.Instrument.Name,
                    .Fees = FormatCurrency(fees.Where(Function(fee) fee.DocumentId = row.Document.DocumentId).Sum(Function(fee) fee.ChargeTotal.GetValueOrDefault()))}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The document with its primary instrument for the document report.
        ''' </summary>
        Public Function GetDocumentReportDocument(documentId As Integer) As DocumentReportDocumentResult
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Nothing is returned when the document is missing or has no primary instrument.
                Dim row = _GetReportDocumentRows(dataContext, Nothing, Nothing, New List(Of Integer) From {documentId}).FirstOrDefault()
                If row Is Nothing Then Return Nothing
                Return New DocumentReportDocumentResult With {
                    .DocumentId = row.Document.DocumentId,
                    .DocumentNumber = row.Document.DocumentNumber,
                    .DocumentDate = row.Document.DocumentDate,
                    .RecordDate = row.Document.DateRecorded,
                    .ReturnDate = row.Document.DateReturned,
                    .ValidatedDate = row.Document.ValidatedDate,
                    .ExpirationDate = row.Document.ExpirationDate,
                    .UCCDescription = row.Document.UCCDescription,
                    .ReceivedFrom = row.Document.ReceivedFrom,
                    .ReleasedBy = row.Document.ReleasedBy,
                    .InstrumentName = row.Instrument.Name,
                    .InstrumentParty1 = row.Instrument.Party1,
                    .InstrumentParty2 = row.Instrument.Party2,
                    .Book = row.DocInstrument.Book,
                    .Page = row.DocInstrument.Page,
                    .VolCert = row.DocInstrument.VolCert,
                    .ReturnTo = row.Document.ReturnTo,
                    .ReturnToAddress1 = row.Document.ReturnAddressLine1,
                    .ReturnToAddress2 = row.Document.ReturnAddressLine2,
                    .ReturnCity = row.Document.ReturnCity,
                    .ReturnState = row.Document.ReturnState,
                    .ReturnZip = row.Document.ReturnZip,
                    .Consideration = If(row.Document.Consideration.HasValue, FormatCurrency(row.Document.Consideration.Value), String.Empty),
                    .MortgageAmount = If(row.Document.MortgageAmount.HasValue, FormatCurrency(row.Document.MortgageAmount.Value), String.Empty),
                    .FileNumber = row.Document.FileNumber,
                    .Notes = row.Document.Notes}
            End Using
        End Function

        Public Function GetCustomDocumentReportDataByDocumentNumber(documentNumber As String) As CustomDocumentFormDesignerDataItem
            Dim documentId As Integer
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Matches the number exactly in SQL. FirstOrDefault yields 0 when no document
                ' matches, and that 0 is treated as not found.
                documentId = dataContext.DocumentEntities.Where(Function(document) document.DocumentNumber = documentNumber).Select(Function(document) document.DocumentId).FirstOrDefault()
            End Using
            ' The lookup context is already closed; GetCustomDocumentReportData opens its own.
            Return If(documentId = 0, Nothing, GetCustomDocumentReportData(documentId))
        End Function

        ''' <summary>
        ''' The document as a custom document form lays it out, with its first parties, the user who
        ''' recorded it and the office.
        ''' </summary>
        Public Function GetCustomDocumentReportData(documentId As Integer) As CustomDocumentFormDesignerDataItem
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' Returns Nothing for a missing document or one without a primary instrument.
                Dim row = _GetReportDocumentRows(dataContext, Nothing, Nothing, New List(Of Integer) From {documentId}).FirstOrDefault()
                If row Is Nothing Then Return Nothing
                Dim parties = dataContext.PartyEntities.Where(Function(party) party.DocumentId = documentId).OrderBy(Function(party) party.SortOrder).ToList()
                ' A document with no creator looks up user 0. When no user matches, RecordedBy and
                ' the title are empty.
                Dim creatorId = row.Document.CreatorId.GetValueOrDefault()
                Dim creator = dataContext.UserEntities.FirstOrDefault(Function(user) user.UserId = creatorId)
                ' Both office values come from option rows. A missing option gives Nothing.
                Dim officeName = dataContext.OptionEntities.Where(Function(entity) entity.OptionKey = "office_name").Select(Function(entity) entity.OptionValue).FirstOrDefault()
                Dim clerkName = dataContext.OptionEntities.Where(Function(entity) entity.OptionKey = "clerk_name").Select(Function(entity) entity.OptionValue).FirstOrDefault()
                ' Missing dates become Date's default value; a null page count becomes empty text.
                Return New CustomDocumentFormDesignerDataItem With {
                    .DocumentNumber = row.Document.DocumentNumber,
                    .Department = row.DepartmentName,
                    .Instrument = row.Instrument.Name,
                    .DocumentDate = row.Document.DocumentDate.GetValueOrDefault(),
                    .RecordDate = row.Document.DateRecorded.GetValueOrDefault(),
                    .Pages = If(row.Document.Pages.HasValue, row.Document.Pages.ToString(), String.Empty),
                    .Volcert = row.DocInstrument.VolCert,
                    .Book = row.DocInstrument.Book,
                    .Page = row.DocInstrument.Page,
                    .FileNumber = row.Document.FileNumber,
                    .Consideration = If(row.Document.Consideration.HasValue, FormatCurrency(row.Document.Consideration.Value), String.Empty),
                    .MortgageAmount = If(row.Document.MortgageAmount.HasValue, FormatCurrency(row.Document.MortgageAmount.Value), String.Empty),
                    .ReleasedBy = row.Document.ReleasedBy,
                    .DateReturned = row.Document.DateReturned.GetValueOrDefault(),
                    .ValidatedDate = row.Document.ValidatedDate.GetValueOrDefault(),
                    .FirstGrantor = parties.Where(Function(party) party.PartyType = PartyTypes.Grantor).Select(Function(party) party.PartyName).FirstOrDefault(),
                    .FirstGrantee = parties.Where(Function(party) party.PartyType = PartyTypes.Grantee).Select(Function(party) party.PartyName).FirstOrDefault(),
                    .RecordedBy = If(creator Is Nothing, String.Empty, creator.FullName),
                    .RecordedByTitle = If(creator Is Nothing, String.Empty, creator.Title),
                    .OfficeName = officeName,
                    .IssuingClerk = clerkName}
            End Using
        End Function

        ''' <summary>
        ''' The documents recorded in the range (of the instrument groups named) that were auto-indexed,
        ''' with their parties, related documents, legals and how many entries auto-indexing found.
        ''' </summary>
        Public Function GetAutoIndexDocumentsByRange(criteria As AutoIndexAuditReportCriteria) As List(Of AutoIndexDocument)
            Using dataContext As New BrateNoDataContext(_connectionString)
                ' The range is applied in memory: the start is exclusive and the end inclusive, so
                ' a document recorded exactly at StartDate is left out. A null record date fails
                ' both tests.
                Dim rows = _GetReportDocumentRows(dataContext, Nothing, Nothing).
                    Where(Function(row) row.Document.DateRecorded > criteria.StartDate AndAlso row.Document.DateRecorded <= criteria.EndDate).ToList()
                Dim groupIds = criteria.InstrumentGroupFilters.Select(Function(item) item.Value).ToList()
                ' An empty group list keeps every group; otherwise the instrument must share a
                ' group with the list.
                If groupIds.Any() Then rows = rows.Where(Function(row) row.InstrumentGroupIds.Intersect(groupIds).Any()).ToList()
                Dim ids = rows.Select(Function(row) row.Document.DocumentId).ToList()
                ' Keeps one id per entry row, duplicates included, so the entries can be counted
                ' per document later.
                Dim entries = dataContext.AutoIndexFieldEntryEntities.Where(Function(entry) ids.Contains(entry.DocumentID)).
                    Select(Function(entry) entry.DocumentID).ToList()
                ' Only documents with at least one auto-index entry are kept.
                rows = rows.Where(Function(row) entries.Contains(row.Document.DocumentId)).ToList()
                ' The ids are rebuilt so that parties, relations and legals are queried only for
                ' the kept documents.
                ids = rows.Select(Function(row) row.Document.DocumentId).ToList()
                Dim parties = dataContext.PartyEntities.Where(Function(party) ids.Contains(party.DocumentId)).OrderBy(Function(party) party.SortOrder).ToList()
                Dim related = dataContext.RelatedDocumentEntities.Where(Function(item) ids.Contains(item.DocumentId)).ToList()
                Dim legals = dataContext.LegalEntities.Where(Function(legal) ids.Contains(legal.DocumentId.Value)).OrderBy(Function(legal) legal.SortOrder).ToList()
                Return rows.OrderBy(Function(row) row.Document.DateRecorded).Select(Function(row) New AutoIndexDocument With {
                    .DocumentId = row.Document.DocumentId,
                    .DocumentNumber = row.Document.DocumentNumber,
                    .DocumentDate = row.Document.DocumentDate,
                    .RecordDate = row.Document.DateRecorded,
                    .DateCreated = row.Document.CreateDateTime,
                    .Consideration = row.Document.Consideration,
                    .Grantors = parties.Where(Function(party) party.DocumentId = row.Document.DocumentId AndAlso party.PartyType = PartyTypes.Grantor).Select(Function(party) party.PartyName).ToList(),
                    .Grantees = parties.Where(Function(party) party.DocumentId = row.Document.DocumentId AndAlso party.PartyType = PartyTypes.Grantee).Select(Function(party) party.PartyName).ToList(),
                    .RelatedDocuments = related.Where(Function(item) item.DocumentId = row.Document.DocumentId).ToList(),
                    .RecordedLegals = legals.Where(Function(legal) legal.DocumentId = row.Document.DocumentId).ToList(),
                    .EntriesFound = entries.Where(Function(documentId) documentId = row.Document.DocumentId).Count()}).ToList()
            End Using
        End Function

#End Region

    End Class

End Namespace
