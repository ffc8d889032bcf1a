' Private helpers of iDocExportDal that gather per-document detail for an export: class
' assignments with class names, collateral records, a document number parsed from removal text,
' and assessor numbers attached to temporary document results. The two query helpers copy the
' incoming id list and consume it in batches of at most 1000, running one query per batch on the
' supplied context and appending each batch's rows to one result list. Deduplication uses
' MoreLinq's DistinctBy in memory. _LoadAssessorNumbers joins each document with its assessor
' numbers and rebuilds the document with that group.
Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL

    Partial Public Class iDocExportDal

#Region " Private/Internal Member Functions "

        ''' <summary>
        ''' Retrieves classes for given list of document ids.
        ''' </summary>
        ''' <param name="documentIds">List of document ids to retrieve classes for.</param>
        ''' <param name="dbContext">DbContext to execute query against.</param>
        Private Function _GetClassesForDocuments(documentIds As List(Of Integer),
                                                dbContext As BrateNoDataContext) As List(Of DocumentClass)
            ' Rows from every batch accumulate here in batch order, so output is ordered by
            ' DocumentId only within a batch and is globally sorted only when the input ids
            ' already are.
            Dim result As New List(Of DocumentClass)
            ' A copy is consumed by RemoveRange so the caller's documentIds list is left
            ' unchanged.
            Dim ids As New List(Of Integer)
            ' The total includes duplicate ids. An empty list gives 0, the loop never runs and an
            ' empty list is returned.
            Dim documentCount As Integer = documentIds.Count
            Dim currentCount As Integer = 0
            ids.AddRange(documentIds)
            ' Batches end when every id has been taken. For example, 2500 ids give batches of
            ' 1000, 1000 and 500, with currentCount at 1000, 2000 and then 2500, which stops the
            ' loop.
            While (currentCount < documentCount)
                ' Each batch's Contains list becomes an IN list in the generated SQL, so it never
                ' holds more than 1000 values.
                Dim currentIds As List(Of Integer) = ids.Take(1000).ToList()
                currentCount += currentIds.Count
                ' Dropping the taken ids lets the next Take(1000) start at the first unprocessed
                ' id.
                ids.RemoveRange(0, currentIds.Count)
                ' The inner join on ClassId drops document-class rows with no matching class
                ' entity. The query is only built here and runs when DistinctBy enumerates it.
                Dim query As IQueryable(Of DocumentClass) = (From docClass In dbContext.DocumentClassEntities.Join(dbContext.ClassEntities,
                                                                                                                  Function(docClass) docClass.ClassId,
                                                                                                                  Function(foundClass) foundClass.ClassId,
                                                                                                                  Function(docClass, foundClass) New With {
                                                                                                                    .docClass = docClass,
                                                                                                                    .foundClass = foundClass})
                                                              Order By docClass.docClass.DocumentId
                                                              Where currentIds.Contains(docClass.docClass.DocumentId)
                                                              Select New DocumentClass() With {.ClassId = docClass.docClass.ClassId,
                                                                                               .DocumentId = docClass.docClass.DocumentId,
                                                                                               .ClassName = If(docClass.foundClass Is Nothing,
                                                                                                          String.Empty, docClass.foundClass.ClassName)})
                ' DistinctBy runs in memory after the query executes, and only within this batch.
                ' Each pair of DocumentId and ClassId keeps a single row in the batch.
                result.AddRange(query _
                    .DistinctBy(Function(item) New With {Key item.DocumentId, Key item.ClassId}) _
                    .ToList())
            End While
            ' The same document can appear in two batches when its id repeats across batches,
            ' since deduplication never looks past one batch.
            Return result
        End Function

        ''' <summary>
        ''' Retrieves collateral information for given list of document ids.
        ''' </summary>
        ''' <param name="documentIds">List of document ids to retrieve collateral information for.</param>
        ''' <param name="dataContext">DbContext to execute query against.</param>
        Private Function _GetCollateralInformationForDocuments(documentIds As List(Of Integer),
                                                              dataContext As BrateNoDataContext) As List(Of DocumentCollateral)
            ' Collateral rows follow the same batch-and-append pattern, with the same ordering
            ' limits across batches.
            Dim result As New List(Of DocumentCollateral)
            ' A copy of the ids is consumed so the caller's list is not modified.
            Dim ids As New List(Of Integer)
            ' An empty id list skips the loop and returns an empty result.
            Dim documentCount As Integer = documentIds.Count
            Dim currentCount As Integer = 0
            ids.AddRange(documentIds)
            ' The loop runs once per block of up to 1000 ids; 1500 ids give two queries, of 1000
            ' and 500.
            While (currentCount < documentCount)
                ' Keeping each batch to at most 1000 ids bounds the size of the IN list the
                ' Contains call produces.
                Dim currentIds As List(Of Integer) = ids.Take(1000).ToList()
                currentCount += currentIds.Count
                ' Removing the consumed ids moves the next batch forward.
                ids.RemoveRange(0, currentIds.Count)
                ' The HasValue test excludes collateral with no document, which keeps the later
                ' DocumentId.Value from failing on a null.
                Dim query = (From collateralResult In dataContext.CollateralEntities
                             Where collateralResult.DocumentId.HasValue AndAlso currentIds.Contains(collateralResult.DocumentId)
                             Order By collateralResult.DocumentId
                             Select New DocumentCollateral() With {
                                 .CollateralId = collateralResult.CollateralId,
                                 .DocumentId = collateralResult.DocumentId.Value,
                                 .Make = collateralResult.Make,
                                 .Notes = collateralResult.Notes,
                                 .Year = collateralResult.Year,
                                 .VIN = collateralResult.VIN})
                ' Rows are deduplicated by CollateralId within the batch, keeping the first
                ' occurrence in DocumentId order.
                result.AddRange(query _
                    .DistinctBy(Function(item) item.CollateralId) _
                    .ToList())
            End While
            ' A collateral row appears once per batch that contains its DocumentId.
            Return result
        End Function

        ''' <summary>
        ''' Determines document number for given removal details and title.
        ''' </summary>
        ''' <param name="details">Removal details to extract document number from.</param>
        ''' <param name="title">Title to determine how details are formatted.</param>
        Private Function _DetermineDocumentNumberForRemovalDocument(details As String,
                                                                   title As String) As String
            ' Stays empty when no rule below yields a value.
            Dim result As String = String.Empty
            ' The title comparison ignores case and throws if title is Nothing.
            If (title.Equals("Flagged For Removal", StringComparison.OrdinalIgnoreCase)) Then
                ' Replace here is case-sensitive, so a prefix cased differently stays in the text.
                ' For example, "Flagged for iDoc Removal: 12345" becomes " 12345", then "12345"
                ' after Trim.
                result = details.Replace("Flagged for iDoc Removal:", String.Empty)
            Else
                ' Other titles take the second space-separated token. "Removed ABC123 from list"
                ' yields "ABC123".
                Dim parts() As String = details.Split(" "c)
                ' Consecutive spaces create empty tokens, so "Removed  ABC123" yields an empty
                ' string. Details with no space leave the result empty.
                If (parts.Length > 1) Then result = parts(1)
            End If
            ' Trim removes leading or trailing spaces left from the prefix removal.
            Return result.Trim()
        End Function

        ''' <summary>
        ''' All assessor numbers are fetched in one call for every document id, with Nothing passed
        ''' as the second argument. The group join with DefaultIfEmpty yields one row for a document
        ''' without assessors (empty Assessors group) and one identical row per assessor otherwise.
        ''' DistinctBy on DocumentId collapses those copies, and any repeated input document, to the
        ''' first row in input order. Every other field is copied unchanged from the source
        ''' document.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesNonVirtualMember)>
        Private Function _LoadAssessorNumbers(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)
            ' Load assessor numbers.
            Return (From document In documents _
                    Group Join assessorNumber In GetAssessorNumbersForDocuments(documents.Select(Function(item) item.DocumentId).ToList(), Nothing)
                    On document.DocumentId Equals assessorNumber.DocumentId
                    Into foundAssesors = Group
                    From number In foundAssesors.DefaultIfEmpty()
                    Select New iDocEportTemporaryDocumentResult() With {.Assessors = foundAssesors,
                                                                        .CustomFields = document.CustomFields,
                                                                        .DocumentId = document.DocumentId,
                                                                        .Legals = document.Legals,
                                                                        .Number = document.Number,
                                                                        .RecordDateTime = document.RecordDateTime,
                                                                        .RelatedDocuments = document.RelatedDocuments,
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
                                                                        .VolCert = document.VolCert}) _
                    .DistinctBy(Function(item) item.DocumentId) _
                    .ToList()
        End Function

#End Region

    End Class


End Namespace
