' Attaches collateral, custom field values, fees and parties to a batch of DocumentExportResult
' objects. Each loader takes the DocumentIds of the whole list at once and fetches the matching
' rows in a single call. Collaterals, custom fields and fees come from _idocSyncDal.Value; parties
' come from GetDALDADEXPartiesForExport. Three loaders rebuild the list with a group join and
' DistinctBy, so each returns a new list with new objects through its ByRef parameter. The custom
' field loader changes the existing objects in place, because CustomFields is shared by reference.
' Callers must keep collateral, then fees, then parties, so that each rebuild copies the data
' loaded before it.
Imports System.Text.RegularExpressions
Imports Atalasoft.dotImage.Lib
Imports BrateNo.Common
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.DAL
Imports MoreLinq

Partial Public Class MelriBexcessor

#Region "Fields"
#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Replaces baseResults with new DocumentExportResult objects, hence ByRef; objects held
    ''' elsewhere from the old list do not get the collaterals. Only the properties listed below are
    ''' copied, and Classes, Fees and DALDADEXParties are not among them, so this step has to run
    ''' before those are filled. Reference properties such as CustomFields and Images are shared
    ''' with the old objects, not cloned.
    ''' </summary>
    Private Sub _LoadCollateralInformationForExport(ByRef baseResults As List(Of DocumentExportResult))

        ' first, we need to load the Collaterals
        Dim documentCollateral As List(Of iDocSync.DocumentCollateral) = _idocSyncDal.Value.GetCollateralInformationForDocuments((From item In baseResults Select item.DocumentId).ToList, Nothing)

        'now we combine the Collaterals and the base result
        Dim resultsWithCollateral = (
            From result In baseResults
            Group Join collateral In documentCollateral
            On result.DocumentId Equals collateral.DocumentId Into foundCollaterals = Group
        ).SelectMany(Function(d) d.foundCollaterals.DefaultIfEmpty(), Function(docMain, documentClass) _
                         New DocumentExportResult With
                        {.CustomFields = docMain.result.CustomFields,
                            .DocumentId = docMain.result.DocumentId,
                            .DocumentNumber = docMain.result.DocumentNumber,
                            .DocumentNumberPadded = docMain.result.DocumentNumberPadded,
                            .Pages = docMain.result.Pages,
                            .CreateDateTime = docMain.result.CreateDateTime,
                            .Book = docMain.result.Book,
                            .Page = docMain.result.Page,
                            .VolCert = docMain.result.VolCert,
                            .InstrumentName = docMain.result.InstrumentName,
                            .IsRestricted = docMain.result.IsRestricted,
                            .RecordDateTime = docMain.result.RecordDateTime,
                            .DocumentDate = docMain.result.DocumentDate,
                            .ReturnTo = docMain.result.ReturnTo,
                            .ReturnAddressLine1 = docMain.result.ReturnAddressLine1,
                            .ReturnAddressLine2 = docMain.result.ReturnAddressLine2,
                            .ReturnCity = docMain.result.ReturnCity,
                            .ReturnState = docMain.result.ReturnState,
                            .ReturnZip = docMain.result.ReturnZip,
                            .DateReturned = docMain.result.DateReturned,
                            .ValidatedDate = docMain.result.ValidatedDate,
                            .Notes = docMain.result.Notes,
                            .Consideration = docMain.result.Consideration,
                            .UCCDescription = docMain.result.UCCDescription,
                            .FileNumber = docMain.result.FileNumber,
                            .ReleasedBy = docMain.result.ReleasedBy,
                            .ExpirationDate = docMain.result.ExpirationDate,
                            .MortgageAmount = docMain.result.MortgageAmount,
                            .InstrumentId = docMain.result.InstrumentId,
                            .BookTypeName = docMain.result.BookTypeName,
                            .DepartmentName = docMain.result.DepartmentName,
                            .FieldGroupID = docMain.result.FieldGroupID,
                            .Images = docMain.result.Images,
                            .RelatedToDocuments = docMain.result.RelatedToDocuments,
                            .RelatedFromDocuments = docMain.result.RelatedFromDocuments,
                            .Parties = docMain.result.Parties,
                            .Legals = docMain.result.Legals,
                            .Assessors = docMain.result.Assessors,
                            .Collaterals = docMain.foundCollaterals.ToList
                        }
             )

        ' and return the result
        baseResults = resultsWithCollateral.DistinctBy(Function(item) item.DocumentId).ToList

    End Sub
    ''' <summary>
    ''' Changes the objects in place and replaces nothing, so baseResults is passed ByVal. Every
    ''' result must already have a CustomFields object, because only its Fields list is created
    ''' here. The rebuilding loaders copy the CustomFields reference, so values added here reach the
    ''' rebuilt objects whether this runs before or after them. Nothing checks for values that are
    ''' already present, so a second call on the same list adds every value again.
    ''' </summary>
    Private Sub _LoadCustomFieldsFor(ByVal baseResults As List(Of DocumentExportResult))

        ' first, we need to load the custom field values
        Dim customFieldValues As List(Of iDocSync.DocumentCustomFieldsField) = _idocSyncDal.Value.GetCustomFieldInformationForDocuments((From item In baseResults Select item.DocumentId).ToList, Nothing)

        ' Each value is matched to its document with a linear search, so the work grows with
        ' values times documents. Values are appended in the order the DAL returns them. A value
        ' whose DocumentId matches no result is skipped without error.
        For Each customFieldValue In customFieldValues

            ' find the Document with the appropriate custom field value
            Dim docResult As DocumentExportResult = baseResults.SingleOrDefault(Function(item) item.DocumentId = customFieldValue.DocumentId)

            ' and add the custom field value
            If docResult IsNot Nothing Then
                ' A result whose Fields is still Nothing gets an empty list the first time a value
                ' arrives for it. A document with no values keeps Fields as Nothing, not an empty
                ' list, so readers must handle both.
                If docResult.CustomFields.Fields Is Nothing Then docResult.CustomFields.Fields = New List(Of DocumentCustomFieldsField)
                ' SingleOrDefault above throws if two results share the same DocumentId, so this
                ' point is reached only when DocumentIds in baseResults are unique. For example,
                ' documents 5 and 9 with values 5a, 5b and 9a give Fields lists [5a, 5b] and [9a].
                docResult.CustomFields.Fields.Add(customFieldValue)
            End If

        Next

    End Sub
    ''' <summary>
    ''' Replaces baseResults with new objects, hence ByRef. DALDADEXParties is not copied here, so
    ''' parties must be loaded after fees, while Collaterals, CustomFields and Classes carry over.
    ''' </summary>
    Private Sub _LoadFeesForExport(ByRef baseResults As List(Of DocumentExportResult))
        ' first, we need to load the Fees
        Dim documentFees As List(Of DocumentFees) = _idocSyncDal.Value.GetFeesForDocuments((From item In baseResults Select item.DocumentId).ToList, Nothing)

        'now we combine the Fees and the base result
        Dim resultsWithFees = (
                From result In baseResults
                Group Join fee In documentFees
            On result.DocumentId Equals fee.DocumentId Into foundFees = Group
                ).SelectMany(Function(d) d.foundFees.DefaultIfEmpty(),
                         Function(docMain, documentClass) _
                         New DocumentExportResult With
                        {.DocumentId = docMain.result.DocumentId,
                            .DocumentNumber = docMain.result.DocumentNumber,
                            .DocumentNumberPadded = docMain.result.DocumentNumberPadded,
                            .Pages = docMain.result.Pages,
                            .CreateDateTime = docMain.result.CreateDateTime,
                            .Book = docMain.result.Book,
                            .Page = docMain.result.Page,
                            .VolCert = docMain.result.VolCert,
                            .InstrumentName = docMain.result.InstrumentName,
                            .IsRestricted = docMain.result.IsRestricted,
                            .RecordDateTime = docMain.result.RecordDateTime,
                            .DocumentDate = docMain.result.DocumentDate,
                            .ReturnTo = docMain.result.ReturnTo,
                            .ReturnAddressLine1 = docMain.result.ReturnAddressLine1,
                            .ReturnAddressLine2 = docMain.result.ReturnAddressLine2,
                            .ReturnCity = docMain.result.ReturnCity,
                            .ReturnState = docMain.result.ReturnState,
                            .ReturnZip = docMain.result.ReturnZip,
                            .DateReturned = docMain.result.DateReturned,
                            .ValidatedDate = docMain.result.ValidatedDate,
                            .Notes = docMain.result.Notes,
                            .Consideration = docMain.result.Consideration,
                            .UCCDescription = docMain.result.UCCDescription,
                            .FileNumber = docMain.result.FileNumber,
                            .ReleasedBy = docMain.result.ReleasedBy,
                            .ExpirationDate = docMain.result.ExpirationDate,
                            .MortgageAmount = docMain.result.MortgageAmount,
                            .InstrumentId = docMain.result.InstrumentId,
                            .BookTypeName = docMain.result.BookTypeName,
                            .DepartmentName = docMain.result.DepartmentName,
                            .FieldGroupID = docMain.result.FieldGroupID,
                            .Images = docMain.result.Images,
                            .RelatedToDocuments = docMain.result.RelatedToDocuments,
                            .RelatedFromDocuments = docMain.result.RelatedFromDocuments,
                            .Parties = docMain.result.Parties,
                            .Legals = docMain.result.Legals,
                            .Assessors = docMain.result.Assessors,
                            .Collaterals = docMain.result.Collaterals,
                            .CustomFields = docMain.result.CustomFields,
                            .Classes = docMain.result.Classes,
                            .Fees = docMain.foundFees.ToList
                        })

        ' and return the result
        baseResults = resultsWithFees.DistinctBy(Function(item) item.DocumentId).ToList


    End Sub
    ''' <summary>
    ''' Follows the same pattern as the fees and collateral loaders. The group join followed by
    ''' SelectMany with DefaultIfEmpty gives one row per matched party, or a single row when there
    ''' are none. Every row for a document is built from the whole foundParties group, and the
    ''' unused second lambda parameter is the single party. Document 3 with two parties gives two
    ''' identical rows, and DistinctBy keeps the first, which holds both parties. A document with no
    ''' parties gets an empty DALDADEXParties list, not Nothing. DistinctBy also drops any later
    ''' input entry with a repeated DocumentId, while the group join keeps the original order.
    ''' </summary>
    Private Sub _LoadPartiesForDALDADEXExport(ByRef baseResults As List(Of DocumentExportResult))

        ' first, we need to load the Parties
        Dim docParties As List(Of DALDADEXParty) = GetDALDADEXPartiesForExport((From result In baseResults Select result.DocumentId).ToList)

        'now we combine the Parties and the base result
        Dim resultsWithParties = (
            From result In baseResults
            Group Join party In docParties
            On result.DocumentId Equals party.DocumentID Into foundParties = Group
        ).SelectMany(Function(d) d.foundParties.DefaultIfEmpty(), Function(docMain, documentClass) _
                         New DocumentExportResult With
                        {.DocumentId = docMain.result.DocumentId,
                            .DocumentNumber = docMain.result.DocumentNumber,
                            .DocumentNumberPadded = docMain.result.DocumentNumberPadded,
                            .Pages = docMain.result.Pages,
                            .CreateDateTime = docMain.result.CreateDateTime,
                            .Book = docMain.result.Book,
                            .Page = docMain.result.Page,
                            .VolCert = docMain.result.VolCert,
                            .InstrumentName = docMain.result.InstrumentName,
                            .IsRestricted = docMain.result.IsRestricted,
                            .RecordDateTime = docMain.result.RecordDateTime,
                            .DocumentDate = docMain.result.DocumentDate,
                            .ReturnTo = docMain.result.ReturnTo,
                            .ReturnAddressLine1 = docMain.result.ReturnAddressLine1,
                            .ReturnAddressLine2 = docMain.result.ReturnAddressLine2,
                            .ReturnCity = docMain.result.ReturnCity,
                            .ReturnState = docMain.result.ReturnState,
                            .ReturnZip = docMain.result.ReturnZip,
                            .DateReturned = docMain.result.DateReturned,
                            .ValidatedDate = docMain.result.ValidatedDate,
                            .Notes = docMain.result.Notes,
                            .Consideration = docMain.result.Consideration,
                            .UCCDescription = docMain.result.UCCDescription,
                            .FileNumber = docMain.result.FileNumber,
                            .ReleasedBy = docMain.result.ReleasedBy,
                            .ExpirationDate = docMain.result.ExpirationDate,
                            .MortgageAmount = docMain.result.MortgageAmount,
                            .InstrumentId = docMain.result.InstrumentId,
                            .BookTypeName = docMain.result.BookTypeName,
                            .DepartmentName = docMain.result.DepartmentName,
                            .FieldGroupID = docMain.result.FieldGroupID,
                            .Images = docMain.result.Images,
                            .RelatedToDocuments = docMain.result.RelatedToDocuments,
                            .RelatedFromDocuments = docMain.result.RelatedFromDocuments,
                            .Parties = docMain.result.Parties,
                            .Legals = docMain.result.Legals,
                            .Assessors = docMain.result.Assessors,
                            .Collaterals = docMain.result.Collaterals,
                            .CustomFields = docMain.result.CustomFields,
                            .Classes = docMain.result.Classes,
                            .DALDADEXParties = docMain.foundParties.ToList,
                            .Fees = docMain.result.Fees}
        )

        ' and return the result
        baseResults = resultsWithParties.DistinctBy(Function(item) item.DocumentId).ToList

    End Sub
#End Region

End Class
