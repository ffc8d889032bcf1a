' Attaches fees, images and legal descriptions to a batch of document export results. Each loader
' fetches the related records for every DocumentId in the batch with a single call, then matches
' them to documents in memory with a left outer join on DocumentId. Each loader returns a new list
' of new result objects, one per distinct DocumentId, in the input order. It copies the document
' fields across and sets the one related property it loads. The input objects are left as they
' were.
Imports System.Data.Entity.SqlServer
Imports System.Data.SqlTypes
Imports System.Text.RegularExpressions
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.DataAccess.Config
Imports BrateNo.DataAccess.Entities
Imports BrateNo.DataAccess.Extensions
Imports MoreLinq
Imports Integration = BrateNo.Common.iDocSync

Namespace DAL

    Partial Public Class iDocExportDal

        ''' <summary>
        ''' Builds one result per document with Fees set to that document's single fee record, or
        ''' Nothing when no fee matches. The fee query runs once with all of the batch's ids, not
        ''' once per document.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor Or
                                 ExcludeFromCodeCoverageReasons.DataAccessLayer)>
        Private Function _LoadFees(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)

            ' The Group Join collects the matching fees for each document, and DefaultIfEmpty
            ' keeps documents that have none. Fees uses SingleOrDefault, so a document with two or
            ' more fee records makes it throw InvalidOperationException. A document with no fee
            ' gets Nothing. DistinctBy keeps only the first row for each DocumentId, in the
            ' original order.
            Dim documentsFees = (From document In documents
                Group Join fee In GetFeesForDocuments(documents.Select(Function(item) item.DocumentId).ToList(), Nothing) On
                document.DocumentId Equals fee.DocumentId Into foundFees = Group
            From listOfFees In foundFees.DefaultIfEmpty()
            Select New Integration.iDocEportTemporaryDocumentResult With {
                .Assessors = document.Assessors,
                .Classes = document.Classes,
                .Collaterals = document.Collaterals,
                .CustomFields = document.CustomFields,
                .DocumentId = document.DocumentId,
                .Fees = foundFees.SingleOrDefault(),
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
                .VolCert = document.VolCert
            }).DistinctBy(Function(item) item.DocumentId)

            ' The query is deferred, so the join, the SingleOrDefault check and any exception it
            ' raises all happen here, when ToList enumerates it.
            Return documentsFees.ToList()
        End Function

        ''' <summary>
        ''' Builds one result per document with Images set to every image that matches its
        ''' DocumentId. The query for the batch's ids runs once. Fees and the other document fields
        ''' are copied across from the incoming object.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor Or
                                 ExcludeFromCodeCoverageReasons.DataAccessLayer)>
        Private Function _LoadImages(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)

            ' Images gets the whole matched group, not the single row from DefaultIfEmpty. A
            ' document with no images therefore gets an empty sequence rather than Nothing.
            ' DefaultIfEmpty makes one row per image, so a document with 3 images yields 3
            ' identical objects. DistinctBy then keeps the first one, which leaves one result that
            ' holds all 3 images.
            Dim documentsImages = (From document In documents
                Group Join Image In _GetImagesForDocuments(documents.Select(Function(item) item.DocumentId).ToList()) On
                document.DocumentId Equals Image.DocumentId Into foundImages = Group
            From Images In foundImages.DefaultIfEmpty()
            Select New iDocEportTemporaryDocumentResult With {
                .Assessors = document.Assessors,
                .Classes = document.Classes,
                .Collaterals = document.Collaterals,
                .CustomFields = document.CustomFields,
                .DocumentId = document.DocumentId,
                .Fees = document.Fees,
                .Legals = document.Legals,
                .Number = document.Number,
                .RecordDateTime = document.RecordDateTime,
                .RelatedDocuments = document.RelatedDocuments,
                .DocumentDate = document.DocumentDate,
                .Images = foundImages,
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
            }).DistinctBy(Function(item) item.DocumentId)

            ' Materialising the list here runs the image join once. Later reads of the results do
            ' not re-run it.
            Return documentsImages.ToList()
        End Function

        ''' <summary>
        ''' Builds one result per document with Legals set to every legal record whose DocumentID
        ''' matches. The query for the batch's ids runs once. The result is built only from the
        ''' fields listed in the initializer.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor Or
                                 ExcludeFromCodeCoverageReasons.DataAccessLayer)>
        Private Function _LoadLegals(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)

            ' Legals takes the full matched group, which is empty when nothing matches.
            ' DefaultIfEmpty gives one row per legal, or a single row when there are none.
            ' DistinctBy then cuts this back to the first row for each DocumentId, so a document
            ' with 2 legals still gives one result holding both.
            Dim documentsLegals = (From document In documents
                Group Join legal In GetLegalsForDocuments(documents.Select(Function(item) item.DocumentId).ToList(), Nothing) On
                document.DocumentId Equals legal.DocumentID Into foundLegals = Group
            From Legals In foundLegals.DefaultIfEmpty()
            Select New iDocEportTemporaryDocumentResult With {
                .CustomFields = document.CustomFields,
                .DocumentId = document.DocumentId,
                .Legals = foundLegals,
                .Number = document.Number,
                .RecordDateTime = document.RecordDateTime,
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
            }).DistinctBy(Function(item) item.DocumentId)

            ' ToList runs the deferred legal join once and returns an independent list of the new
            ' objects.
            Return documentsLegals.ToList()
        End Function
    End Class
End Namespace
