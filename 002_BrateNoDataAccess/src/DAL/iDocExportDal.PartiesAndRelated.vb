Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Helpers.Extensions
Imports BrateNo.Common.iDocSync
Imports BrateNo.DataAccess.Core.Interfaces
Imports BrateNo.DataAccess.Data
Imports MoreLinq
Imports System.Text.RegularExpressions

Namespace DAL
    Partial Public Class iDocExportDal

        ''' <summary>
        ''' Attaches each document's parties. Documents with no parties are kept, with an empty
        ''' Parties group.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LinqQuery)>
        Private Function _LoadParties(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)

            ' All parties for the batch are fetched in one call and then matched in memory.
            Dim filteredParties = GetPartiesForDocuments(documents.Select(Function(item) item.DocumentId).ToList(), Nothing)

            ' Legals and RelatedDocuments are not carried over here, while _LoadRelatedDocs keeps
            ' Parties. Load parties before related documents so both survive.
            Dim merged = (From document In documents
                          Group Join party In filteredParties
                              On document.DocumentId Equals party.DocumentID
                              Into foundParties = Group
                          From parties In foundParties.DefaultIfEmpty()
                          Select New iDocEportTemporaryDocumentResult With {
                              .CustomFields = document.CustomFields,
                              .DocumentId = document.DocumentId,
                              .Number = document.Number,
                              .RecordDateTime = document.RecordDateTime,
                              .DocumentDate = document.DocumentDate,
                              .Pages = document.Pages,
                              .Parties = foundParties,
                              .ReturnTo = document.ReturnTo,
                              .ReturnAddress1 = document.ReturnAddress1,
                              .ReturnAddress2 = document.ReturnAddress2,
                              .ReturnCity = document.ReturnCity,
                              .ReturnState = document.ReturnState,
                              .ReturnZip = document.ReturnZip,
                              .ReturnDate = document.ReturnDate,
                              .Restricted = document.Restricted,
                              .ValidatedDate = document.ValidatedDate,
                              .Notes = document.Notes,
                              .Consideration = document.Consideration,
                              .Description = document.Description,
                              .FileNumber = document.FileNumber,
                              .ReleasedBy = document.ReleasedBy,
                              .ExpirationDate = document.ExpirationDate,
                              .MortgageAmount = document.MortgageAmount,
                              .InstrumentId = document.InstrumentId,
                              .InstrumentName = document.InstrumentName,
                              .IsInstrumentRestricted = document.IsInstrumentRestricted,
                              .Book = document.Book,
                              .Page = document.Page,
                              .BookType = document.BookType,
                              .Department = document.Department,
                              .Type = document.Type,
                              .VolCert = document.VolCert
                          }).DistinctBy(Function(item) item.DocumentId).ToList()

            ' The group join with DefaultIfEmpty gives one row per party, or a single row for a
            ' document with none, and each row carries the document's whole foundParties group.
            ' DistinctBy keeps the first row per DocumentId. A document with three parties thus
            ' comes back once, with all three in Parties, and documents keep their input order.
            ' Two input entries with the same DocumentId are also reduced to one.
            Return merged
        End Function

        ''' <summary>
        ''' Attaches related documents the same way _LoadParties attaches parties. Documents with
        ''' none get an empty RelatedDocuments group.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LinqQuery)>
        Private Function _LoadRelatedDocs(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)

            ' The related documents of the whole batch are fetched in one call and matched below
            ' in memory.
            Dim filteredRelatedDocs = GetRelatedDocumentsForDocument(documents.Select(Function(item) item.DocumentId).ToList(), Nothing)


            ' As in _LoadParties, the join and DistinctBy give one result per document, with every
            ' match in RelatedDocuments. This copy keeps Legals and Parties as well as
            ' CustomFields, so it must run after both are loaded. Any property not listed here is
            ' left at its default in the new object.
            Dim merged = (From document In documents
                          Group Join relatedDoc In filteredRelatedDocs
                              On document.DocumentId Equals relatedDoc.DocumentId
                              Into foundRelatedDocuments = Group
                          From relatedDocs In foundRelatedDocuments.DefaultIfEmpty()
                          Select New iDocEportTemporaryDocumentResult With {
                              .CustomFields = document.CustomFields,
                              .DocumentId = document.DocumentId,
                              .Legals = document.Legals,
                              .Number = document.Number,
                              .RecordDateTime = document.RecordDateTime,
                              .RelatedDocuments = foundRelatedDocuments,
                              .DocumentDate = document.DocumentDate,
                              .Pages = document.Pages,
                              .Parties = document.Parties,
                              .ReturnTo = document.ReturnTo,
                              .ReturnAddress1 = document.ReturnAddress1,
                              .ReturnAddress2 = document.ReturnAddress2,
                              .ReturnCity = document.ReturnCity,
                              .ReturnState = document.ReturnState,
                              .ReturnZip = document.ReturnZip,
                              .ReturnDate = document.ReturnDate,
                              .Restricted = document.Restricted,
                              .ValidatedDate = document.ValidatedDate,
                              .Notes = document.Notes,
                              .Consideration = document.Consideration,
                              .Description = document.Description,
                              .FileNumber = document.FileNumber,
                              .ReleasedBy = document.ReleasedBy,
                              .ExpirationDate = document.ExpirationDate,
                              .MortgageAmount = document.MortgageAmount,
                              .InstrumentId = document.InstrumentId,
                              .InstrumentName = document.InstrumentName,
                              .IsInstrumentRestricted = document.IsInstrumentRestricted,
                              .Book = document.Book,
                              .Page = document.Page,
                              .BookType = document.BookType,
                              .Department = document.Department,
                              .Type = document.Type,
                              .VolCert = document.VolCert
                          }).DistinctBy(Function(item) item.DocumentId).ToList()

            ' Drops this method's reference to the fetched list; merged still holds the matched
            ' groups it needs.
            filteredRelatedDocs = Nothing

            Return merged
        End Function

        ''' <summary>
        ''' Looks up assessor numbers in batches of at most 1000 ids, which keeps the Contains list
        ''' in each query bounded. For example, 2500 ids run three queries of 1000, 1000 and 500. An
        ''' empty list runs no query and returns an empty list.
        ''' </summary>
        Private Function _GetAssessorNumbersForDocuments(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As List(Of DocumentAssessor)
            ' Collects the results of every batch, first batch first.
            Dim numbers As New List(Of DocumentAssessor)()
            Dim allIds As New List(Of Integer)()
            ' howMany is fixed at the start, and the loop compares runningTotal against it, not
            ' against the shrinking copy. With no ids, howMany is 0 and the loop never runs.
            Dim howMany As Integer = documentIds.Count()
            Dim runningTotal As Integer = 0

            ' Batches are removed from a copy, so the caller's list is left unchanged.
            allIds.AddRange(documentIds)
            ' Each pass handles the next batch, taken from the front of allIds.
            While runningTotal < howMany
                Dim allLookups = allIds.Take(1000).ToList()
                ' runningTotal grows by the real batch size, so a final partial batch still ends
                ' the loop.
                runningTotal += allLookups.Count

                ' Removing exactly the batch just taken means the next Take starts at the first id
                ' not yet queried.
                allIds.RemoveRange(0, allLookups.Count())

                ' Rows without a DocumentId are skipped. Ordering by DocumentId and Sort holds
                ' within one batch only, so the combined list is sorted by document only inside
                ' each batch. DistinctBy runs in memory after ToList and drops repeated AssessorId
                ' rows within the batch.
                Dim assessorNumbers = (From r In dbContext.AssessorNumberEntities
                                       Where r.DocumentId.HasValue AndAlso allLookups.Contains(r.DocumentId.Value)
                                       Order By r.DocumentId, r.Sort
                                       Select New DocumentAssessor With {.AssessorId = r.AssessorId, .DocumentId = r.DocumentId.Value, .AssessorNumber1 = r.AssessorNumber1, .Sort = r.Sort.ToString()}).ToList().DistinctBy(Function(a) a.AssessorId)


                numbers.AddRange(assessorNumbers)

            End While

            ' Holds every batch's numbers, in batch order; an empty input gives an empty list.
            Return numbers
        End Function

        ''' <summary>
        ''' The removal notice only carries a document number, taken from the log entry's Details
        ''' and Title.
        ''' </summary>
        Private Function CreateRemovalDocument(result As EventLogEntity) As RemovalDocument
            Return New RemovalDocument With {.DocumentNumber = _DetermineDocumentNumberForRemovalDocument(result.Details, result.Title)}
        End Function
    End Class
End Namespace
