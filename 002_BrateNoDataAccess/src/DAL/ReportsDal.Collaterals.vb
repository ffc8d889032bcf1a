' Prepares data for reports in the data access layer. It fills a legal-description template with
' property details, picks a fee-and-reception query variant from two filter flags, loads the
' owners of a business registration beyond the first, and attaches collateral text to index report
' items. Collateral loading runs in three steps. _LoadCollateralsForGranteeGrantorIndexReport
' calls _GetCollateralsByDocumentID, which queries in batches of 1000 IDs. It then calls
' _SetIndexReportCollateral, which builds the text for each document. The methods that query
' directly open a short-lived BrateNoDataContext from _connectionString and materialize results
' before disposing it.
Imports System.Data
Imports System.Data.Entity
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
    Partial Public Class ReportsDal

        ''' <summary>
        ''' Builds the legal description by replacing placeholder tokens in args.LegalFormat with
        ''' values that carry their labels. A token whose value is blank is removed, so an empty
        ''' field leaves behind no label and no gap.
        ''' </summary>
        Private Function _FormatLegalDescription(
            ByVal args As PT55ReportArgs,
            ByVal legal As LegalEntity) As String

            ' All spaces are stripped from the template, so the only word separator is the single
            ' space added after each nonblank value. For example, "[lot] [block] [sub]" becomes
            ' "[lot][block][sub]". With "Lot 5", an empty block and "Sub Oak", the steps give "Lot
            ' 5 [block][sub]", then "Lot 5 [sub]", then "Lot 5 Sub Oak". Token matching is
            ' case-sensitive, and tokens not handled below stay in the output as literal text.
            Dim order As String = args.LegalFormat.Replace(" ", String.Empty)
            ' Each piece is the label followed by the value, or empty when the value is null or
            ' whitespace. The subdivision and city pieces also need their related entity to be
            ' present.
            Dim formattedLot As String = If(Not String.IsNullOrWhiteSpace(legal.Lot), $"{args.LotLabel}{legal.Lot}", String.Empty)
            Dim formattedBlock = If(Not String.IsNullOrWhiteSpace(legal.Block), $"{args.BlockLabel}{legal.Block}", String.Empty)
            Dim formattedSub = If(Not legal.SubdivisionEntity Is Nothing AndAlso Not String.IsNullOrWhiteSpace(legal.SubdivisionEntity.Name), $"{args.SubdivisionLabel}{legal.SubdivisionEntity.Name}", String.Empty)
            Dim formattedCity = If(Not legal.CityEntity Is Nothing AndAlso Not String.IsNullOrWhiteSpace(legal.CityEntity.CityName), $"{args.CityLabel}{legal.CityEntity.CityName}", String.Empty)
            Dim formattedTwp As String = If(Not String.IsNullOrWhiteSpace(legal.Township), $"{args.TownshipLabel}{legal.Township}", String.Empty)
            Dim formattedSec As String = If(Not String.IsNullOrWhiteSpace(legal.Section), $"{args.SectionLabel}{legal.Section}", String.Empty)
            Dim formattedRge As String = If(Not String.IsNullOrWhiteSpace(legal.Range), $"{args.RangeLabel}{legal.Range}", String.Empty)
            Dim formattedLegal As String = String.Empty
            Dim formattedCustom1 As String = If(Not String.IsNullOrWhiteSpace(legal.Custom1), $"{args.Custom1Label}{legal.Custom1}", String.Empty)
            Dim formattedCustom2 As String = If(Not String.IsNullOrWhiteSpace(legal.Custom2), $"{args.Custom2Label}{legal.Custom2}", String.Empty)
            Dim formattedCustom3 As String = If(Not String.IsNullOrWhiteSpace(legal.Custom3), $"{args.Custom3Label}{legal.Custom3}", String.Empty)
            Dim formattedNotes As String = If(Not String.IsNullOrWhiteSpace(legal.Notes), $"{args.NotesLabel}{legal.Notes}", String.Empty)

            'LOT
            order = Trim(order.Replace("[lot]", formattedLot & If(String.IsNullOrEmpty(formattedLot), String.Empty, " ")))

            'BLOCK
            order = Trim(order.Replace("[block]", formattedBlock & If(String.IsNullOrEmpty(formattedBlock), String.Empty, " ")))

            'SUBDIVISION
            order = Trim(order.Replace("[sub]", formattedSub & If(String.IsNullOrEmpty(formattedSub), String.Empty, " ")))

            'CITY
            order = Trim(order.Replace("[city]", formattedCity & If(String.IsNullOrEmpty(formattedCity), String.Empty, " ")))

            'TOWNSHIP
            order = Trim(order.Replace("[twp]", formattedTwp & If(String.IsNullOrEmpty(formattedTwp), String.Empty, " ")))

            'RANGE
            order = Trim(order.Replace("[rge]", formattedRge & If(String.IsNullOrEmpty(formattedRge), String.Empty, " ")))

            'SECTION
            order = Trim(order.Replace("[sec]", formattedSec & If(String.IsNullOrEmpty(formattedSec), String.Empty, " ")))

            'LEGAL
            If Not String.IsNullOrEmpty(legal.Legal) Then
                Dim legals As String = legal.Legal

                ' Splits the legal text on commas and rebuilds it with ", " before each part. For
                ' example, "A,B" becomes ", A, B", and the trimming below turns that into "A, B".
                Dim cleanLegal As String() = legals.Split(CChar(","))
                legals = String.Empty
                For Each leg As String In cleanLegal
                    legals = $"{legals}, {leg}"
                Next
                ' Trims the leading commas and then the leading spaces, and only then adds the
                ' label in front.
                formattedLegal = $"{args.LegalLabel}{legals.TrimStart(CChar(",")).TrimStart(CChar(" "))}"
                ' Collapses runs of spaces in both the label and the text. An input of "A, B" is
                ' rebuilt as "A,  B", and this step turns it back into "A, B".
                formattedLegal = Regex.Replace(formattedLegal, " {2,}", " ")
            End If

            ' Fills the legal, custom and notes tokens last, in this order. Each Trim removes the
            ' trailing space left behind when the filled token was at the end of the template.
            order = Trim(order.Replace("[legal]", formattedLegal & If(String.IsNullOrEmpty(formattedLegal), String.Empty, " ")))
            order = Trim(order.Replace("[custom1]", formattedCustom1 & If(String.IsNullOrEmpty(formattedCustom1), String.Empty, " ")))
            order = Trim(order.Replace("[custom2]", formattedCustom2 & If(String.IsNullOrEmpty(formattedCustom2), String.Empty, " ")))
            order = Trim(order.Replace("[custom3]", formattedCustom3 & If(String.IsNullOrEmpty(formattedCustom3), String.Empty, " ")))
            order = Trim(order.Replace("[notes]", formattedNotes & If(String.IsNullOrEmpty(formattedNotes), String.Empty, " ")))

            Return order
        End Function

        ''' <summary>
        ''' Picks one of four query builders from the two flags: document class only, instrument
        ''' group only, both, or neither. It passes the caller's dbContext through unchanged.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Private Function _BuildFeeAndReceptionReportQuery(
            ByVal filterByDocumentClass As Boolean,
            ByVal filterByInstrumentGroup As Boolean,
            ByVal dbContext As BrateNoDataContext) As IQueryable(Of FeeAndReceptionReportIntermediateItem)

            If filterByDocumentClass And Not filterByInstrumentGroup Then
                Return _BuildFeeAndReceptionReportFilterByDocumentClassQuery(dbContext)

            ElseIf filterByInstrumentGroup And Not filterByDocumentClass Then
                Return _BuildFeeAndReceptionReportFilterByInstrumentGroupQuery(dbContext)

            ElseIf filterByInstrumentGroup And filterByDocumentClass Then
                Return _BuildFeeAndReceptionReportFilterByInstrumentGroupAndDocumentClassQuery(dbContext)

            Else
                Return _BuildFeeAndReceptionReportBasicQuery(dbContext)

            End If

        End Function

        ''' <summary>
        ''' Returns the owners of one business registration whose Sort is greater than 1, which
        ''' leaves out the owner at Sort 1. The list is materialized before the context is disposed.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Private Function _GetBusinessRegistrationOtherOwnerEntities(
            ByVal businessRegistrationID As Integer) _
            As IEnumerable(Of BusinessRegistrationOwnerEntity)

            Dim othersEntities As New List(Of BusinessRegistrationOwnerEntity)

            Using dataContext As New BrateNoDataContext(Me._connectionString)
                othersEntities = (From ownerEntity As BusinessRegistrationOwnerEntity In dataContext.BusinessRegistrationOwnerEntities
                                  Where ownerEntity.BusinessRegistrationID = businessRegistrationID _
                                  And ownerEntity.Sort > 1).ToList()
            End Using

            'NOTE: Return entities data.
            Return othersEntities

        End Function

        ''' <summary>
        ''' Loads the collaterals whose DocumentId is in documentIds, querying at most 1000 IDs at a
        ''' time with a new context for each batch. For example, 2500 IDs are sent as batches of
        ''' 1000, 1000 and 500. An empty list sends no query and returns an empty list.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Private Function _GetCollateralsByDocumentID(documentIds As List(Of Integer)) As List(Of CollateralEntity)

            ' Keeps a copy of the IDs, because the loop below empties the caller's list.
            Dim originalDocumentIds As New List(Of Integer)
            Dim allCollaterals As New List(Of CollateralEntity)
            Dim totalCount As Integer = documentIds.Count
            Dim documentIdsSqlParameterCount As Integer = 0

            originalDocumentIds.AddRange(documentIds)

            While documentIdsSqlParameterCount < totalCount
                ' Taking from the front and then removing the same count moves through the list.
                ' The counter ends the loop once every ID has been sent.
                Dim documentIdsToPass As List(Of Integer) = documentIds.Take(1000).ToList()

                documentIdsSqlParameterCount += documentIdsToPass.Count
                documentIds.RemoveRange(0, documentIdsToPass.Count)

                Using dataContext As New BrateNoDataContext(Me._connectionString)
                    allCollaterals.AddRange((From collateralEntity As CollateralEntity In dataContext.CollateralEntities
                                             Where documentIdsToPass.Contains(CInt(collateralEntity.DocumentId))
                                             Select collateralEntity).ToList())
                End Using
            End While

            ' Every ID has been removed by this point, so appending the copy restores the caller's
            ' list in its original order.
            documentIds.AddRange(originalDocumentIds)

            Return allCollaterals

        End Function

        ''' <summary>
        ''' Sets Collateral on each report item to the formatted text of all collaterals for its
        ''' document. A document with no collaterals gets an empty string.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Private Sub _LoadCollateralsForGranteeGrantorIndexReport(ByRef reportItems As List(Of IndexReportItem))

            ' Uses distinct IDs so each document is handled once, even when several report items
            ' share it.
            Dim documentIDs As List(Of Integer) _
             = reportItems.Select(Function(item) item.DocumentID).Distinct().ToList()
            ' This call empties documentIDs while it queries but refills it before returning. The
            ' batching loop below needs that full list back.
            Dim collateralEntities As List(Of CollateralEntity) = _GetCollateralsByDocumentID(documentIDs)
            Dim totalCount As Integer = CInt(documentIDs.LongCount())
            Dim documentIdsSqlParameterCount As Integer = 0
            Dim mergedCollaterals As New List(Of Object)

            While documentIdsSqlParameterCount < totalCount
                Dim documentIdsToPass As List(Of Integer) = documentIDs.Take(1000).ToList()

                documentIdsSqlParameterCount += documentIdsToPass.Count
                documentIDs.RemoveRange(0, documentIdsToPass.Count)

                ' For each ID, the group join collects that document's collaterals. The From over
                ' DefaultIfEmpty then emits one row per collateral, or one row for a document with
                ' none, and each row carries the whole group. The Where always holds, because
                ' documentId comes from documentIdsToPass.
                Dim mergedGroup = From documentId As Integer In documentIdsToPass
                                  Group Join collateral As CollateralEntity In collateralEntities
                                      On documentId Equals collateral.DocumentId Into foundCollaterals = Group
                                  From foundCollateral In foundCollaterals.DefaultIfEmpty()
                                  Where documentIdsToPass.Contains(documentId)
                                  Select Collaterals = foundCollaterals, DocumentID = documentId

                ' The rows are stored in a List(Of Object). This means the later reads of
                ' Collaterals and DocumentID are late-bound and are checked only at run time.
                mergedCollaterals.AddRange(mergedGroup.ToList())
            End While

            ' DistinctBy keeps the first row for each document, which folds away the duplicate
            ' rows from the join. For example, a document with three collaterals produces three
            ' rows above and one group here.
            Dim collateralGroups As List(Of IndexReportCollateral) =
                mergedCollaterals.Select(Function(item) New IndexReportCollateral With {.Collateral = _SetIndexReportCollateral(item.Collaterals),
                                                                                        .DocumentID = item.DocumentID}).DistinctBy(Function(item) item.DocumentID).ToList()

            ' Gives every report item with that DocumentID the same collateral text.
            For Each collateralGroup As IndexReportCollateral In collateralGroups
                Dim itemsOfCollateralGroup As List(Of IndexReportItem) _
                    = reportItems.Where(Function(item) item.DocumentID = collateralGroup.DocumentID).ToList()

                For Each item As IndexReportItem In itemsOfCollateralGroup
                    item.Collateral = collateralGroup.Collateral
                Next
            Next

        End Sub

        ''' <summary>
        ''' Joins each collateral as "Year Make VIN Notes; ", so two entries give "2010 Ford V1 n1;
        ''' 2012 Kia V2 n2". Trim runs first to drop the trailing space, which lets TrimEnd remove
        ''' the final semicolon. An empty collection gives an empty string, and null fields leave
        ''' extra spaces inside an entry.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.GeneratedCode)>
        Private Function _SetIndexReportCollateral(
            ByVal collaterals As IEnumerable(Of CollateralEntity)) As String

            Dim formattedCollateral As String = String.Empty

            For Each collateralEntity As CollateralEntity In collaterals
                formattedCollateral _
                    = $"{formattedCollateral}{collateralEntity.Year} {collateralEntity.Make} {collateralEntity.VIN} {collateralEntity.Notes}; "
            Next

            Return formattedCollateral.Trim().TrimEnd(CChar(";"))

        End Function

        ''' <summary>
        ''' It translates the business registration others owners entities to the business registration others owners items.
        ''' </summary>
        ''' <param name="businessRegistrationOwnerEntities"></param>
        ''' <returns></returns>
        Private Function _TranslateBusinessRegistrationOwnerEntites(
            ByVal businessRegistrationOwnerEntities As IEnumerable(Of BusinessRegistrationOwnerEntity)) _
            As List(Of BusinessRegistrationRenewalReportOwnerItem)

            'NOTE: Declare the data structure to storage the items.
            Dim businessRegistrationOtherOwnersItems As New List(Of BusinessRegistrationRenewalReportOwnerItem)
            ' Reuses the argument if it is already a List; otherwise it materializes the sequence
            ' once, so Any and the query don't enumerate the source twice. Empty input returns an
            ' empty list. A null phone becomes an empty string instead of being formatted.
            ' Sort.Value throws if any entity's Sort is null.
            Dim businessRegistrationOwnerEntitiesList As List(Of BusinessRegistrationOwnerEntity) _
                    = If(TryCast(businessRegistrationOwnerEntities, List(Of BusinessRegistrationOwnerEntity)), businessRegistrationOwnerEntities.ToList())

            'NOTE: Check if exists entities to be translated.
            If businessRegistrationOwnerEntitiesList.Any() Then
                'NOTE: Translate and return items.
                businessRegistrationOtherOwnersItems =
                    (From ownerEntity As BusinessRegistrationOwnerEntity In
                                    businessRegistrationOwnerEntitiesList
                     Select New BusinessRegistrationRenewalReportOwnerItem With {.AbbreviatedState = ownerEntity.OwnerState,
                                                                               .BusinessRegistrationID = ownerEntity.BusinessRegistrationID,
                                                                               .BusinessRegistrationOwnerID = ownerEntity.BusinessRegistrationOwnerID,
                                                                               .FullName = FormatHelpers.FormatName(ownerEntity.OwnerFirstName,
                                                                                        String.Empty,
                                                                                        ownerEntity.OwnerLastName,
                                                                                        String.Empty),
                                                                               .OwnerAddress = ownerEntity.OwnerAddress,
                                                                               .OwnerCity = ownerEntity.OwnerCity,
                                                                               .OwnerFirstName = ownerEntity.OwnerFirstName,
                                                                               .OwnerLastName = ownerEntity.OwnerLastName,
                                                                               .OwnerPhone = If(Not ownerEntity.OwnerPhone Is Nothing,
                                                                                            FormatHelpers.FormatPhoneNumber(ownerEntity.OwnerPhone),
                                                                                            String.Empty),
                                                                               .OwnerState = ownerEntity.OwnerState,
                                                                               .OwnerZip = ownerEntity.OwnerZip,
                                                                               .Sort = ownerEntity.Sort.Value}).ToList()
            End If

            'NOTE: return items.
            Return businessRegistrationOtherOwnersItems

        End Function

    End Class

End Namespace
