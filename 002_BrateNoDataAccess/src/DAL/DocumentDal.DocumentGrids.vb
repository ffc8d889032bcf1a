' Loads the documents shown in the documents grid, then attaches each document's indexing user,
' parcels, parties and legal rows. ID filters of more than 1000 entries are split into batches of
' at most 1000, and every batch appends into one shared result list. Related data is fetched once
' for the whole set of document IDs and then matched to each document in memory, so each
' per-document lookup scans the fetched lists.
Imports PasswordGenerator.Pronounceable
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.Objects
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.QueryTranslator
Imports MoreLinq

Namespace DAL
    Partial Public Class DocumentDal

#Region "Get Documents by DocumentID - for Documents Grid"

        ''' <summary>
        ''' Get documents for documents grid
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LargeFileReturnsWhereQuery)>
        Public Function GetDocumentsForDocumentGrids(criteria As DocumentSearchCriteria(Of DocumentsGridDocumentQueryableItem)) As List(Of DocumentsGridDocument)
            Dim documents As List(Of DocumentsGridDocument)
            Dim allDocumentsForDocumentsGrid = New List(Of Object)
            'IDs filter only
            If criteria.DocumentIdsFilter IsNot Nothing AndAlso criteria.DocumentIdsFilter.Any AndAlso criteria.DocumentIdsFilter.Count > 1000 Then
                ' With 2500 IDs the loop queries 1000, 1000, then 500 IDs, and i reaches 1000,
                ' 2000, then 2500. A list of exactly 1000 IDs takes the single-query path instead.
                Dim iCount = criteria.DocumentIdsFilter.Count
                Dim i = 0
                ' myList is the same list the criteria held, so RemoveRange empties the caller's
                ' filter, and after the loop the criteria holds only the last batch.
                Dim myList = criteria.DocumentIdsFilter
                While i < iCount
                    criteria.DocumentIdsFilter = myList.Take(1000).ToList()
                    i += criteria.DocumentIdsFilter.Count
                    myList.RemoveRange(0, criteria.DocumentIdsFilter.Count)

                    _RunDocumentsForDocumentsGridQuery(criteria, allDocumentsForDocumentsGrid)
                End While
            Else
                _RunDocumentsForDocumentsGridQuery(criteria, allDocumentsForDocumentsGrid)
            End If

            ' Each query run appends untyped rows to the shared list, and they are cast back to
            ' grid documents here in the order they were added.
            documents = allDocumentsForDocumentsGrid.Select(Function(d) DirectCast(d, DocumentsGridDocument)).ToList()

            'Find & populate related data
            Dim docIDs =
                    documents.Select(Function(document) document.DocumentId).OrderBy(Function(result) result).ToList()
            ' All related lookups share this connection string and the sorted list of collected
            ' document IDs.
            Dim eventLogDal As New EventLogDal(_connectionString)
            Dim partyDal As New PartyDal(_connectionString)
            Dim assessorNumberDal As New AssessorNumberDal(_connectionString)
            Dim legalsDal As New LegalsDal(_connectionString)
            Dim eventLogsIndexedBy = eventLogDal.GetEventLogsIndexedByRecordsForDocumentIds(docIDs, WorkflowTaskKeys.Indexing)
            Dim parcelsCriteria = New AssessorNumberCriteria With {.DocumentIDFilters = docIDs, .IncludeDuplicates = True}
            Dim parcels = assessorNumberDal.GetAssessorNumbersByDocumentId(parcelsCriteria)
            Dim parties = partyDal.GetPartiesByDocumentIdForDocumentsGridDetailItem(docIDs)
            Dim legalsCriteria = New LegalsCriteria With {.DocumentIdFilter = docIDs, .MinSortOrder = 1}
            Dim legals = legalsDal.GetLegalsByDocumentId(legalsCriteria)

            For Each document In documents
                'Populate indexed by
                Dim indexedBy = eventLogsIndexedBy.FirstOrDefault(Function(item) item.DocumentId = document.DocumentId)
                If indexedBy IsNot Nothing Then
                    document.IndexedBy = indexedBy.IndexedByUsername
                End If

                'Populate document parcels
                Dim documentParcels =
                        parcels.Where(Function(parcel) parcel.DocumentId = document.DocumentId).ToList()
                If documentParcels.Count > 0 Then
                    ' The lowest assessor number becomes the primary one, and Parcels keeps only
                    ' rows with a different number. For example, B, A, A, C gives AssessorNumber1
                    ' A and Parcels B, C.
                    document.AssessorNumber1 = documentParcels.OrderBy(Function(parcel) parcel.AssessorNumber1).First().AssessorNumber1
                    document.Parcels = documentParcels.Where(Function(apn) apn.AssessorNumber1 <> document.AssessorNumber1).ToList()
                End If

                'Populate document parties
                Dim documentParties =
                        parties.Where(Function(party) party.DocumentId = document.DocumentId).ToList()
                ' When nothing matches, Parties is left as the grid query returned it, and the
                ' same holds for IndexedBy, parcels and legals.
                If documentParties.Count > 0 Then document.Parties = documentParties

                'Populate document legals
                Dim documentLegal =
                        legals.Where(Function(legal) legal.DocumentId = document.DocumentId).
                        Select(Function(legal) New LegalRow With {.DocumentId = legal.DocumentId, .Block = legal.Block, .Lot = legal.Lot, .Township = legal.Township, .Range = legal.Range,
                                                                  .Section = legal.Section, .CityName = legal.CityName, .SubdivisionName = legal.SubdivisionName, .Notes = legal.Notes}).
                        ToList()
                ' Each legal is copied field by field into a new LegalRow, and only documents with
                ' at least one match are assigned.
                If documentLegal.Count > 0 Then document.Legals = documentLegal
            Next

            Return documents
        End Function

#End Region

    End Class
End Namespace
