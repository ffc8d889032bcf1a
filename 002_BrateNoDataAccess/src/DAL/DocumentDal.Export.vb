Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class DocumentDal

#Region " Export and extract "

    ''' <summary>
    ''' The ids of the documents to export: the department's documents (all departments when none
    ''' is given) recorded on or after the DALDADEX start date, from the start date, or within the
    ''' range, as the criteria ask; then, when asked, the documents they relate to and those that
    ''' relate to them.
    ''' </summary>
    Public Function GetDocumentIds(criteria As GetDocumentIdsCriteria) As List(Of Integer)
        Using context = New BrateNoDataContext(_connectionString)
            ' AsQueryable lets the filters below be added one by one without changing the
            ' variable's type.
            Dim query = context.DocumentEntities.AsQueryable
            If criteria.DepartmentFilter.HasValue Then
                Dim departmentId = criteria.DepartmentFilter.Value
                query = query.Where(Function(document) document.DepartmentId = departmentId)
            End If
            ' Only one date rule applies, in this order: the DALDADEX start date, then the range,
            ' then the from-date. If IsDALDADEXExport is set but has no start date, the range rule
            ' is tried next; when no rule applies, documents of every date are returned.
            If criteria.IsDALDADEXExport AndAlso criteria.DALDADEXExportStartDate.HasValue Then
                Dim startDate = criteria.DALDADEXExportStartDate.Value
                query = query.Where(Function(document) document.DateRecorded >= startDate)
            ElseIf criteria.ShouldQueryByRange Then
                ' Either range bound may be missing, which leaves that side open.
                If criteria.RangeStartDate.HasValue Then
                    Dim startDate = criteria.RangeStartDate.Value
                    query = query.Where(Function(document) document.DateRecorded >= startDate)
                End If
                If criteria.RangeEndDate.HasValue Then
                    Dim endDate = criteria.RangeEndDate.Value
                    ' The end is compared as given, with no day added, so an end at midnight
                    ' leaves out documents recorded later that same day.
                    query = query.Where(Function(document) document.DateRecorded <= endDate)
                End If
            ElseIf criteria.ShouldQueryFromDate AndAlso criteria.RangeStartDate.HasValue Then
                Dim startDate = criteria.RangeStartDate.Value
                query = query.Where(Function(document) document.DateRecorded >= startDate)
            End If
            ' The ids are materialised here so the same list can feed both related-document
            ' queries as an IN filter.
            Dim documentIds = query.Select(Function(document) document.DocumentId).ToList()

            Dim relatedIds As New List(Of Integer)
            ' Either flag of each pair turns on the same lookup. The "to" lookup follows
            ' RelatedDocumentId from these documents, and the "from" lookup finds the documents
            ' that point at them.
            If criteria.ShouldIncludeRelatedToIds OrElse criteria.ShouldIncludeRelatedToDocumentIds Then
                relatedIds.AddRange(context.RelatedDocumentEntities.Where(Function(related) documentIds.Contains(related.DocumentId)).Select(Function(related) related.RelatedDocumentId).ToList())
            End If
            If criteria.ShouldIncludeRelatedFromIds OrElse criteria.ShouldIncludeRelatedFromDocumentIds Then
                relatedIds.AddRange(context.RelatedDocumentEntities.Where(Function(related) documentIds.Contains(related.RelatedDocumentId)).Select(Function(related) related.DocumentId).ToList())
            End If
            ' Union drops duplicates across and within both lists, and related ids of 0 or less
            ' are dropped. For example, base {5, 7} with related {7, 0, 9} gives {5, 7, 9}.
            Return documentIds.Union(relatedIds.Where(Function(id) id > 0)).OrderBy(Function(id) id).ToList()
        End Using
    End Function

    ''' <summary>
    ''' The document's number, primary instrument, book/page, first grantor and grantee, image count
    ''' and department, or Nothing when there is no such document.
    ''' </summary>
    Public Function GetDocumentForExtract(documentId As Integer) As DocumentExtract
        Using context = New BrateNoDataContext(_connectionString)
            ' The document is read first; an unknown id returns Nothing before any other lookup
            ' runs.
            Dim document = context.DocumentEntities.FirstOrDefault(Function(item) item.DocumentId = documentId)
            If document Is Nothing Then Return Nothing
            ' Book, page, volume and instrument name come from the first primary instrument row;
            ' the result is Nothing when the document has none.
            Dim primary = (From documentInstrument In context.DocumentInstrumentEntities
                           Join instrument In context.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                           Where documentInstrument.DocumentId = documentId AndAlso documentInstrument.IsPrimary
                           Select documentInstrument.Book, documentInstrument.Page, documentInstrument.VolCert, instrument.Name).FirstOrDefault()
            ' Parties are loaded sorted by SortOrder, so the first grantor and grantee below are
            ' the ones with the lowest SortOrder of their type.
            Dim parties = context.PartyEntities.Where(Function(party) party.DocumentId = documentId).OrderBy(Function(party) party.SortOrder).ToList()
            ' The image count and department name each run as a separate query while the
            ' initializer is built, which is why it stays inside the Using block; a missing
            ' department leaves DepartmentName as Nothing.
            Dim extract As New DocumentExtract With {
                .DocumentId = document.DocumentId,
                .DocumentNumber = document.DocumentNumber,
                .RecordDate = document.DateRecorded,
                .FirstGrantor = parties.Where(Function(party) party.PartyType = PartyTypes.Grantor).Select(Function(party) party.PartyName).FirstOrDefault(),
                .FirstGrantee = parties.Where(Function(party) party.PartyType = PartyTypes.Grantee).Select(Function(party) party.PartyName).FirstOrDefault(),
                .NumberOfImages = context.ImageEntities.Count(Function(image) image.DocumentId = documentId),
                .DepartmentName = context.DepartmentEntities.Where(Function(department) department.DepartmentId = document.DepartmentId).Select(Function(department) department.DepartmentName).FirstOrDefault()
            }
            ' Without a primary instrument, PrimaryInstrument, Book, Page and Volume keep their
            ' defaults; Volume is filled from VolCert.
            If primary IsNot Nothing Then
                extract.PrimaryInstrument = primary.Name
                extract.Book = primary.Book
                extract.Page = primary.Page
                extract.Volume = primary.VolCert
            End If
            Return extract
        End Using
    End Function

    ''' <summary>
    ''' One export row per document of the criteria, with its primary instrument, book type and
    ''' department; documents of restricted instruments only when the criteria include them, and
    ''' the images only when asked (private ones only when asked too). Parties, legals and the
    ''' other parts are loaded by the caller.
    ''' </summary>
    Public Function GetDocumentsForExport(ByVal criteria As DocumentExportCriteria) As List(Of DocumentExportResult)
        ' A null id list is treated as empty, which makes the Contains filter match nothing and
        ' yields an empty result.
        Dim documentIds = If(criteria.DocumentIds, New List(Of Integer))
        Dim results As List(Of DocumentExportResult)
        Using context = New BrateNoDataContext(_connectionString)
            ' The inner joins give one row per primary instrument row, so documents with no
            ' primary instrument are not exported.
            Dim query = From document In context.DocumentEntities
                        Join documentInstrument In context.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                        Join instrument In context.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                        Where documentInstrument.IsPrimary AndAlso documentIds.Contains(document.DocumentId)
                        Select document, documentInstrument, instrument
            ' Restricted instruments are excluded unless the criteria ask for them.
            If Not criteria.IncludeRestrictedInstruments Then
                query = query.Where(Function(item) Not item.instrument.Restricted)
            End If
            ' Rows are sorted by DocumentId and materialised before the in-memory lookups below.
            Dim rows = query.OrderBy(Function(item) item.document.DocumentId).ToList()
            ' The whole department and book type tables are read once and matched per row in
            ' memory, so no extra join is needed; an unmatched id gives a Nothing name.
            Dim departments = context.DepartmentEntities.ToList()
            Dim bookTypes = context.BookTypeEntities.ToList()
            ' Nullable Pages, Consideration, MortgageAmount and FieldGroupId become 0 here, so a 0
            ' may also mean the value was never stored.
            results = rows.Select(Function(item) New DocumentExportResult With {
                .DocumentId = item.document.DocumentId,
                .DocumentNumber = item.document.DocumentNumber,
                .DocumentNumberPadded = item.document.DocumentNumberPadded,
                .Pages = If(item.document.Pages, 0),
                .CreateDateTime = item.document.CreateDateTime,
                .Book = item.documentInstrument.Book,
                .Page = item.documentInstrument.Page,
                .VolCert = item.documentInstrument.VolCert,
                .InstrumentId = item.instrument.InstrumentId,
                .InstrumentName = item.instrument.Name,
                .InstrumentCode = item.instrument.Code,
                .IsRestricted = item.instrument.Restricted,
                .RecordDateTime = item.document.DateRecorded,
                .DocumentDate = item.document.DocumentDate,
                .ReturnTo = item.document.ReturnTo,
                .ReturnAddressLine1 = item.document.ReturnAddressLine1,
                .ReturnAddressLine2 = item.document.ReturnAddressLine2,
                .ReturnCity = item.document.ReturnCity,
                .ReturnState = item.document.ReturnState,
                .ReturnZip = item.document.ReturnZip,
                .DateReturned = item.document.DateReturned,
                .FileNumber = item.document.FileNumber,
                .UCCDescription = item.document.UCCDescription,
                .Consideration = If(item.document.Consideration, 0D),
                .Notes = item.document.Notes,
                .ValidatedDate = item.document.ValidatedDate,
                .ReleasedBy = item.document.ReleasedBy,
                .ExpirationDate = item.document.ExpirationDate,
                .MortgageAmount = If(item.document.MortgageAmount, 0D),
                .FieldGroupID = If(item.instrument.FieldGroupId, 0),
                .BookTypeName = bookTypes.Where(Function(bookType) bookType.BookTypeId = item.instrument.BookTypeId).Select(Function(bookType) bookType.TypeName).FirstOrDefault(),
                .DepartmentName = departments.Where(Function(department) department.DepartmentId = item.document.DepartmentId).Select(Function(department) department.DepartmentName).FirstOrDefault()
            }).ToList()
        End Using

        ' Images are loaded after the context is closed, in one call for all result ids, and only
        ' when there are results to attach them to.
        If criteria.IncludeImages AndAlso results.Any Then
            Dim images = GetDocumentImagesForDocuments(New GetDocumentImagesCriteria With {
                .DocumentIds = results.Select(Function(result) result.DocumentId).ToList(),
                .IncludePrivateImages = criteria.IncludePrivateImages})
            ' Each result gets its own list, which is empty when none of the images belong to it.
            For Each result In results
                Dim documentId = result.DocumentId
                result.Images = images.Where(Function(image) image.DocumentId = documentId).ToList()
            Next
        End If

        Return results
    End Function

#End Region

#Region " Analytics "

    ''' <summary>
    ''' One data point per period (year, month, day or hour, as the criteria break it down) and
    ''' source of the documents recorded between the dates in the departments: the document's
    ''' source where the criteria use sources, else eRecorded or Paper; eRecorded points carry
    ''' the count by vendor.
    ''' </summary>
    Public Function GetRecordingVolumeBySourceChartData(criteria As RecordingVolumeBySourceCriteria) As List(Of RecordingVolumeBySourceDataPoint)
        Dim items As List(Of InitialRecordingVolumeBySourceDataPoint)
        Using context = New BrateNoDataContext(_connectionString)
            ' Documents without a DateRecorded are never counted, which lets DateRecorded.Value be
            ' read further down.
            Dim query = context.DocumentEntities.Where(Function(document) document.DateRecorded.HasValue)
            If criteria.BeginDate.HasValue Then
                Dim beginDate = criteria.BeginDate.Value
                query = query.Where(Function(document) document.DateRecorded >= beginDate)
            End If
            If criteria.EndDate.HasValue Then
                Dim endDate = criteria.EndDate.Value
                ' Both bounds are inclusive and compared with the time part, so an EndDate at
                ' midnight stops at the start of that day.
                query = query.Where(Function(document) document.DateRecorded <= endDate)
            End If
            ' A null or empty list means every department, including documents with no
            ' DepartmentId; with a list, documents without one drop out.
            If criteria.Departments IsNot Nothing AndAlso criteria.Departments.Any Then
                Dim departments = criteria.Departments
                query = query.Where(Function(document) document.DepartmentId.HasValue AndAlso departments.Contains(document.DepartmentId.Value))
            End If
            ' Vendor names are read once into a dictionary keyed by id; ToDictionary throws if two
            ' vendor rows share an EVendorID.
            Dim vendors = context.EVendorEntities.ToDictionary(Function(vendor) vendor.EVendorID, Function(vendor) vendor.VendorName)
            ' Only five columns are fetched. The mapping runs in memory after ToList because it
            ' uses the vendor dictionary; a null IsERecorded becomes False and an unknown vendor
            ' id gives Nothing.
            items = query.Select(Function(document) New With {document.DocumentId, document.DateRecorded, document.Source, document.IsERecorded, document.EVendorId}).ToList().
                Select(Function(document) New InitialRecordingVolumeBySourceDataPoint With {
                    .DocumentId = document.DocumentId,
                    .DateRecorded = document.DateRecorded.Value,
                    .Source = document.Source,
                    .IsERecorded = document.IsERecorded.HasValue AndAlso document.IsERecorded.Value,
                    .ERecordingVendor = If(document.EVendorId.HasValue AndAlso vendors.ContainsKey(document.EVendorId.Value), vendors(document.EVendorId.Value), Nothing)
                }).ToList()
        End Using

        ' This truncates a time to the start of its period. A recording at 15:42 becomes 15:00 for
        ' Hour, midnight of that day for Day, the 1st of its month for Month and 1 January for
        ' Year; any breakdown not named falls to the day.
        Dim periodOf = Function(recorded As Date) As Date
                           Select Case criteria.BreakdownType
                               Case DocumentsRecordedOverTimeBreakdownType.Year
                                   Return New Date(recorded.Year, 1, 1)
                               Case DocumentsRecordedOverTimeBreakdownType.Month
                                   Return New Date(recorded.Year, recorded.Month, 1)
                               Case DocumentsRecordedOverTimeBreakdownType.Hour
                                   Return New Date(recorded.Year, recorded.Month, recorded.Day, recorded.Hour, 0, 0)
                               Case Else
                                   Return recorded.Date
                           End Select
                       End Function
        Dim sourceOf = Function(item As InitialRecordingVolumeBySourceDataPoint) As String
                           ' With document sources, a blank or whitespace Source is grouped as
                           ' Unknown; otherwise each document is either eRecorded or Paper.
                           If criteria.UseDocumentSources Then Return If(String.IsNullOrWhiteSpace(item.Source), "Unknown", item.Source)
                           Return If(item.IsERecorded, "eRecorded", "Paper")
                       End Function

        Dim dataPoints As New List(Of RecordingVolumeBySourceDataPoint)
        ' Key marks both fields as part of equality; without it, VB anonymous types compare by
        ' reference and each document would form its own group. Groups are ordered by period only,
        ' so the sources within one period keep the order in which they first appear.
        For Each group In items.GroupBy(Function(item) New With {Key .Argument = periodOf(item.DateRecorded), Key .Source = sourceOf(item)}).OrderBy(Function(g) g.Key.Argument)
            ' IsERecorded is True only when every document in the group is eRecorded; with
            ' document sources a group can mix both and then gets False.
            Dim dataPoint As New RecordingVolumeBySourceDataPoint With {
                .Argument = group.Key.Argument,
                .Source = group.Key.Source,
                .Value = group.Count,
                .IsERecorded = group.All(Function(item) item.IsERecorded)}
            ' Only the eRecorded documents are passed on for the vendor breakdown, so a Paper
            ' group passes an empty list.
            _LoadERecordingBreakdownsForRecordingVolumeBySource(dataPoint, group.Where(Function(item) item.IsERecorded).ToList())
            dataPoints.Add(dataPoint)
        Next
        Return dataPoints
    End Function

#End Region

#Region " eRequests "

    ''' <summary>
    ''' Documents for an eRequest: recorded and dated within the ranges given, of the
    ''' instrument given, with a grantor and grantee that match the names by the search types.
    ''' </summary>
    Public Function GetDocumentsForERequestSearch(criteria As eRequestDocumentSearchCriteria) As List(Of ERequestDocumentSearchResult)
        Using context = New BrateNoDataContext(_connectionString)
            ' Only the primary instrument row of each document is joined, so the instrument filter
            ' and the instrument name refer to it.
            Dim query = From document In context.DocumentEntities
                        Join documentInstrument In context.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                        Where documentInstrument.IsPrimary
                        Select document, documentInstrument
            If criteria.RecordingDateFrom.HasValue Then
                ' From dates are cut to midnight and included.
                Dim fromDate = criteria.RecordingDateFrom.Value.Date
                query = query.Where(Function(item) item.document.DateRecorded >= fromDate)
            End If
            If criteria.RecordingDateTo.HasValue Then
                ' To dates move to midnight after the day and are used exclusively, so the whole
                ' To day is included; the document date filters below work the same way.
                Dim toDate = criteria.RecordingDateTo.Value.Date.AddDays(1)
                query = query.Where(Function(item) item.document.DateRecorded < toDate)
            End If
            If criteria.DocumentDateFrom.HasValue Then
                Dim fromDate = criteria.DocumentDateFrom.Value.Date
                query = query.Where(Function(item) item.document.DocumentDate >= fromDate)
            End If
            If criteria.DocumentDateTo.HasValue Then
                Dim toDate = criteria.DocumentDateTo.Value.Date.AddDays(1)
                query = query.Where(Function(item) item.document.DocumentDate < toDate)
            End If
            If criteria.InstrumentId.HasValue Then
                Dim instrumentId = criteria.InstrumentId.Value
                query = query.Where(Function(item) item.documentInstrument.InstrumentId = instrumentId)
            End If
            If Not String.IsNullOrWhiteSpace(criteria.Grantor) Then
                ' names stays an unexecuted query; Any folds it into the main query as a subquery,
                ' so the matching runs in the database.
                Dim names = _PartyNameMatches(context, 1, criteria.Grantor, criteria.GrantorSearchType)
                ' A document passes when at least one party of that type matches; with both names
                ' given, both must match.
                query = query.Where(Function(item) names.Any(Function(party) party.DocumentId = item.document.DocumentId))
            End If
            If Not String.IsNullOrWhiteSpace(criteria.Grantee) Then
                Dim names = _PartyNameMatches(context, 2, criteria.Grantee, criteria.GranteeSearchType)
                query = query.Where(Function(item) names.Any(Function(party) party.DocumentId = item.document.DocumentId))
            End If

            ' The projection, including the Pages fallback to 0 and the instrument name read
            ' through navigation, is built into the query and ordered by DocumentId.
            Dim results = (From item In query
                           Order By item.document.DocumentId
                           Select New ERequestDocumentSearchResult With {
                               .DocumentId = item.document.DocumentId,
                               .DocumentNumber = item.document.DocumentNumber,
                               .InstrumentName = item.documentInstrument.InstrumentEntity.Name,
                               .RecordDate = item.document.DateRecorded,
                               .DocumentDate = item.document.DocumentDate,
                               .NumberOfPages = If(item.document.Pages, 0)
                           }).ToList()
            Dim documentIds = results.Select(Function(result) result.DocumentId).ToList()
            ' Parties for all results are read in one query sorted by SortOrder and then split per
            ' document in memory.
            Dim parties = context.PartyEntities.Where(Function(party) documentIds.Contains(party.DocumentId)).OrderBy(Function(party) party.SortOrder).ToList()
            For Each result In results
                Dim documentId = result.DocumentId
                ' The first grantor and grantee by SortOrder are shown, which need not be the
                ' party that matched the search.
                result.FirstGrantor = parties.Where(Function(party) party.DocumentId = documentId AndAlso party.PartyType = PartyTypes.Grantor).Select(Function(party) party.PartyName).FirstOrDefault()
                result.FirstGrantee = parties.Where(Function(party) party.DocumentId = documentId AndAlso party.PartyType = PartyTypes.Grantee).Select(Function(party) party.PartyName).FirstOrDefault()
            Next
            Return results
        End Using
    End Function

    ''' <summary>
    ''' The parties of the type whose name matches: begins with, ends with or equals the name for
    ''' those search types, contains it for the others.
    ''' </summary>
    Private Function _PartyNameMatches(context As BrateNoDataContext, partyType As Integer, name As String, searchType As SearchTypes) As IQueryable(Of PartyEntity)
        ' The name is trimmed before matching, so it must not be Nothing; both callers skip blank
        ' names before calling.
        Dim value = name.Trim
        Dim parties = context.PartyEntities.Where(Function(party) party.PartyType = partyType)
        ' The returned query is not run here; the caller composes it into its own query.
        Select Case searchType
            Case SearchTypes.BeginsWith
                Return parties.Where(Function(party) party.PartyName.StartsWith(value))
            Case SearchTypes.EndsWith
                Return parties.Where(Function(party) party.PartyName.EndsWith(value))
            Case SearchTypes.Equals
                Return parties.Where(Function(party) party.PartyName = value)
            ' Any search type other than the three named falls back to a contains match.
            Case Else
                Return parties.Where(Function(party) party.PartyName.Contains(value))
        End Select
    End Function

#End Region

End Class
End Namespace
