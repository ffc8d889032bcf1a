#Region "Imports"

Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Behaviors.Exceptions
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.Models
Imports BrateNo.Common.Responses
Imports BrateNo.Common.Resources
Imports BrateNo.DataAccess.Behaviors
Imports MoreLinq
Imports System.Data.SqlClient

#End Region

Namespace DAL
    Partial Public Class iDocExportDal
        Inherits DalBase

#Region "Methods"
        ''' <summary>
        ''' Attaches per-document detail lists to a batch of export document results: custom fields,
        ''' classes and collateral information. Each method gathers the batch's DocumentIds and
        ''' fetches the matching rows in one call. It then left-joins those rows back onto the
        ''' documents and builds a fresh result object per document, copying the existing properties
        ''' across. It finishes with DistinctBy on DocumentId. The copied property sets differ
        ''' between methods, so the order of calls matters: custom fields first (only it reads
        ''' FieldGroupID), then collaterals, then classes (only classes copies both Collaterals and
        ''' Classes forward).
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unmanaged)>
        Private Function _LoadCustomFields(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)
            ' One fetch covers the whole batch, so the join below works in memory rather than
            ' querying per document.
            Dim temporaryCustomFields =
                    GetCustomFieldInformationForDocuments(documents.Select(Function(item) item.DocumentId).ToList(), Nothing)

            ' The join key pairs DocumentId with FieldGroupID, so a custom field row attaches only
            ' when it belongs to the document's current field group. Anonymous types declared with
            ' Key compare by value, which is what lets two separately built keys match. This
            ' projection copies no Assessors, Classes, Collaterals, Legals or RelatedDocuments;
            ' they stay at the defaults of a new result object, so running it after the other
            ' loaders would discard their work.
            Dim results =
                    (From document In documents _
                    Group Join documentCustomField In temporaryCustomFields _
                    On New With {
                        Key .DocumentId = document.DocumentId,
                        Key .FieldGroupId = document.FieldGroupID
                    } Equals
                    ' Both anonymous key types need the same property names and compatible types;
                    ' otherwise the Equals clause will not compile or will never match.
                    New With {
                        Key .DocumentId = documentCustomField.DocumentId,
                        Key .FieldGroupId = documentCustomField.FieldGroupId
                    } _
                    Into foundCustomFields = Group _
                    From foundCustomField In foundCustomFields.DefaultIfEmpty() _
                    Select New iDocEportTemporaryDocumentResult With {
                        .CustomFields = New DocumentCustomFields With
                        {
                            .GroupName = document.FieldGroupName,
                            .TabName = document.TabName,
                            .Fields = foundCustomFields.ToList()
                        },
                        .DocumentId = document.DocumentId,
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
                        .FieldGroupID = document.FieldGroupID,
                        .FieldGroupName = document.FieldGroupName,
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
                       .Department= document.Department, 
                        .Type = document.Type,
                       .VolCert= document.VolCert
                    }).DistinctBy(Function(item) item.DocumentId).ToList()

            ' Returns new objects; the input list and its items are left as they were.
            Return results
        End Function

        ''' <summary>
        ''' Joins classes onto documents by DocumentId alone. The projection carries CustomFields,
        ''' Collaterals and the other lists forward but not FieldGroupID, FieldGroupName or TabName.
        ''' Custom fields must therefore be loaded before this runs.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unmanaged)>
        Private Function _LoadClasses(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)
            ' Second argument is passed as Nothing, matching the other two fetches in this class.
            Dim temporaryClasses =
             GetClassesForDocuments(documents.Select(Function(item) item.DocumentId).ToList(), Nothing)

            ' The whole group is assigned to Classes, so every row for a document carries the full
            ' list. For example, document 7 with two class rows yields two identical rows, and
            ' DistinctBy keeps the first. Document 8 with no class rows still yields one row
            ' through DefaultIfEmpty, with Classes as an empty sequence rather than Nothing.
            ' DistinctBy also collapses any duplicate DocumentIds in the input, keeping the first
            ' occurrence.
            Dim results =
                     (From document In documents
                      Group Join documentClass In temporaryClasses _
                     On document.DocumentId Equals documentClass.DocumentId _
                     Into foundClasses = Group _
                     From foundClass In foundClasses.DefaultIfEmpty() _
                     Select New iDocEportTemporaryDocumentResult With {
                         .Assessors = document.Assessors,
                         .Classes = foundClasses,
                         .Collaterals = document.Collaterals,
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
                       .Department= document.Department, 
                        .Type = document.Type,
                       .VolCert= document.VolCert
                         }).DistinctBy(Function(item) item.DocumentId).ToList()

            ' One entry per distinct DocumentId, in the order the documents first appear in the
            ' input.
            Return results
        End Function

        ''' <summary>
        ''' Same join pattern as the class loader, keyed on DocumentId. This projection does not
        ''' copy Classes, so classes loaded earlier would be lost. Call this before _LoadClasses.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Unmanaged)>
        Private Function _LoadCollateralInformation(documents As List(Of iDocEportTemporaryDocumentResult)) As List(Of iDocEportTemporaryDocumentResult)
            ' One batched fetch for all documents in the list. An empty input list produces an
            ' empty result from the join regardless of what this returns.
            Dim temporaryCollaterals =
             GetCollateralInformationForDocuments(documents.Select(Function(item) item.DocumentId).ToList(), Nothing)

            ' Collaterals receives the entire matching group. The per-row range variable from
            ' DefaultIfEmpty only multiplies rows per document, and DistinctBy then collapses
            ' them. For example, three collateral rows for one document become three rows, reduced
            ' to one carrying all three collaterals. A document with none keeps one row with an
            ' empty Collaterals sequence.
            Dim results =
                      (From document In documents _
                     Group Join documentCollateral In temporaryCollaterals _
                     On document.DocumentId Equals documentCollateral.DocumentId _
                     Into foundCollaterals = Group _
                     From foundCollateral In foundCollaterals.DefaultIfEmpty() _
                     Select New iDocEportTemporaryDocumentResult With {
                         .Assessors = document.Assessors,
                         .Collaterals = foundCollaterals,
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
                       .Department= document.Department, 
                        .Type = document.Type,
                       .VolCert= document.VolCert
                         }).DistinctBy(Function(item) item.DocumentId).ToList()

            ' Like the other loaders, returns newly built objects and never mutates the caller's
            ' list.
            Return results
        End Function

#End Region
    End Class
End Namespace
