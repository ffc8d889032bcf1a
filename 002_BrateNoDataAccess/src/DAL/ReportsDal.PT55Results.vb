' Builds the PT55 report for a date range. A parameterised raw SQL query returns intermediary rows
' for the start and end dates, and those rows pass through _LoadPT55Legals and then
' _LoadPT55Parties. Each enriched row is then projected into a PT55ReportResult. One of two paths
' is taken: a row-per-row projection ordered by document number, or a grouping that keeps one row
' per legal-description key. The finished list comes back twice, as the full list and as a copy of
' its first 33 entries.
Imports System.Data.Entity
Imports System.Net.Mail
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.POCO
Imports System.Data.SqlClient
Imports System.ComponentModel.DataAnnotations
Imports BrateNo.Common.ReportCriteriaForms
Imports BrateNoSecUtil
Imports BrateNo.DataAccess.Data.BrateNoDataContext

Namespace DAL
    Partial Public Class ReportsDal

        ''' <summary>
        ''' Both branches share the same projection rules. A memo longer than 160 characters is
        ''' replaced by "[See attachment]", and the full text moves to AdditionalMemo; otherwise
        ''' AdditionalMemo is empty. TransferFee is made non-negative with Math.Abs, and a null fee
        ''' becomes 0. A missing primary or other grantor/grantee gives empty name and address
        ''' strings. Additional grantors are filled only when there are more than two grantor
        ''' parties: with grantors sorted 1, 2 and 3 the list holds sorts 2 and 3, while with two
        ''' grantors it stays empty. Grantees follow the same rule.
        ''' </summary>
        Public Function GetPT55ReportResults(ByVal pt55Args As PT55ReportArgs) As PT55AllReportsResult

            ' Assigned in exactly one of the two branches below and read when building the return
            ' value.
            Dim results As List(Of PT55ReportResult)

            ' ToList runs the query at once, so every later step works on in-memory objects rather
            ' than on the database. The parameter names startDate and endDate must match the named
            ' parameters in PT55IntermediaryReportSql. Otherwise the query fails at execution.
            Dim pt55IntermediaryResults As List(Of PT55IntermediaryResult) = Db.Database.SqlQuery(Of PT55IntermediaryResult) _
                       (PT55IntermediaryReportSql, New SqlParameter("startDate", pt55Args.StartDate),
                        New SqlParameter("endDate", pt55Args.EndDate)).ToList

            ' The legals go on before the parties: _LoadPT55Legals rebuilds the rows without them.
            pt55IntermediaryResults = _LoadPT55Parties(_LoadPT55Legals(pt55IntermediaryResults))

            'bring the query into the application and do a group by depending on what the user selects
            If pt55Args.PrintAdditionalLegalsPerInstrument Then
                ' Per-instrument path: one result per intermediary row, ordered by DocumentNumber.
                ' Object initializer members are assigned in the order written. This is why
                ' ParcelResult must stay above ParcelNumber and AdditionalParcels, and LegalResult
                ' above LegalInfo and AdditionalLegals: those later members read the earlier value
                ' through the leading dot. If the order were swapped, they would read a member
                ' that is not yet set.
                results = (from item In pt55IntermediaryResults
                           Order By item.DocumentNumber
                           Select New PT55ReportResult With {
                               .DocumentId = item.DocumentId,
                               .DocumentNumber = item.DocumentNumber,
                               .RecordDateTime = item.RecordDateTime,
                               .Book = item.Book,
                               .Page = item.Page,
                               .SequenceNumber = item.SequenceNumber,
                               .ParcelResult = _FormatPT55Parcel(item.ParcelNumber),
                               .ParcelNumber = .ParcelResult.MainParcelString,
                               .AdditionalParcels = .ParcelResult.AdditionalParcels,
                               .RNNumber = item.RNNumber,
                               .ExemptionNumber = item.ExemptionNumber,
                               .Memo = If(item.Memo.Length > 160, "[See attachment]", item.Memo),
                               .Notes = item.Notes,
                               .InstrumentName = item.InstrumentName,
                               .Consideration = item.Consideration,
                               .DocumentDate = item.DocumentDate,
                               .TransferFee = If(item.TransferFee.HasValue, Math.Abs(item.TransferFee.Value), 0),
                               .LegalResult = _FormatPT55Legal(item.Legals, pt55Args),
                               .LegalInfo = .LegalResult.MainLegalDescription,
                               .AdditionalLegals = .LegalResult.AdditionalLegalDescriptions,
                               .GrantorName = If(item.PrimaryGrantor Is Nothing, String.Empty, item.PrimaryGrantor.PartyName),
                               .GranteeName = If(item.PrimaryGrantee Is Nothing, String.Empty, item.PrimaryGrantee.PartyName),
                               .GrantorInfo = If(item.PrimaryGrantor Is Nothing, String.Empty,
                                    FormatHelpers.FormatAddress(item.PrimaryGrantor.AddressLine1, item.PrimaryGrantor.AddressLine2,
                                                                item.PrimaryGrantor.City, item.PrimaryGrantor.State,
                                                                item.PrimaryGrantor.ZipCode)),
                               .GranteeInfo = If(item.PrimaryGrantee Is Nothing, String.Empty,
                                    FormatHelpers.FormatAddress(item.PrimaryGrantee.AddressLine1, item.PrimaryGrantee.AddressLine2,
                                                                item.PrimaryGrantee.City, item.PrimaryGrantee.State,
                                                                item.PrimaryGrantee.ZipCode)),
                               .OtherGrantorName = If(item.OtherGrantor Is Nothing, String.Empty, item.OtherGrantor.PartyName),
                               .OtherGranteeName = If(item.OtherGrantee Is Nothing, String.Empty, item.OtherGrantee.PartyName),
                               .OtherGrantorInfo =
                                    If(item.OtherGrantor Is Nothing, String.Empty,
                                       FormatHelpers.FormatAddress(item.OtherGrantor.AddressLine1, item.OtherGrantor.AddressLine2,
                                                                   item.OtherGrantor.City, item.OtherGrantor.State,
                                                                   item.OtherGrantor.ZipCode)),
                               .OtherGranteeInfo =
                                    If(item.OtherGrantee Is Nothing, String.Empty,
                                       FormatHelpers.FormatAddress(item.OtherGrantee.AddressLine1, item.OtherGrantee.AddressLine2,
                                                                   item.OtherGrantee.City, item.OtherGrantee.State,
                                                                   item.OtherGrantee.ZipCode)),
                               .AdditionalGrantors =
                                    If(item.Parties.Where(Function(party) party.Type = PartyTypes.Grantor).Count <= 2,
                                       New List(Of PT55Party),
                                       (From party In item.Parties
                                        Where party.Type = PartyTypes.Grantor AndAlso party.Sort > 1
                                        Order By party.Sort
                                        Select party).ToList),
                               .AdditionalGrantees =
                                    If(item.Parties.Where(Function(party) party.Type = PartyTypes.Grantee).Count <= 2,
                                       New List(Of PT55Party),
                                       (From party In item.Parties
                                        Where party.Type = PartyTypes.Grantee AndAlso party.Sort > 1
                                        Order By party.Sort
                                        Select party).ToList),
                               .AdditionalMemo = If(item.Memo.Length > 160, item.Memo, String.Empty)
                           }).ToList
            Else
                ' Grouping path: rows are grouped by the key from
                ' _GetPT55LegalDescriptionForGrouping, and every field is taken from group.First.
                ' This means only the first row of each group reaches the report. For example,
                ' three rows sharing one key produce a single result built from the first of them,
                ' including its parties and legals. This branch has no Order By. Output order
                ' therefore follows the order in which each key first appears in
                ' pt55IntermediaryResults, because LINQ to Objects grouping keeps that order.
                results = (From item In pt55IntermediaryResults
                           Group item By LegalDescription = _GetPT55LegalDescriptionForGrouping(item, pt55Args) Into
                               group
                           Select New PT55ReportResult With {
                               .DocumentId = group.First.DocumentId,
                               .DocumentNumber = group.First.DocumentNumber,
                               .RecordDateTime = group.First.RecordDateTime,
                               .Book = group.First.Book,
                               .Page = group.First.Page,
                               .SequenceNumber = group.First.SequenceNumber,
                               .ParcelResult = _FormatPT55Parcel(group.First.ParcelNumber),
                               .ParcelNumber = .ParcelResult.MainParcelString,
                               .AdditionalParcels = .ParcelResult.AdditionalParcels,
                               .RNNumber = group.First.RNNumber,
                               .ExemptionNumber = group.First.ExemptionNumber,
                               .Memo = If(group.First.Memo.Length > 160, "[See attachment]", group.First.Memo),
                               .Notes = group.First.Notes,
                               .InstrumentName = group.First.InstrumentName,
                               .Consideration = group.First.Consideration,
                               .DocumentDate = group.First.DocumentDate,
                               .TransferFee = If(group.First.TransferFee.HasValue, Math.Abs(group.First.TransferFee.Value), 0),
                               .LegalResult = _FormatPT55Legal(group.First.Legals, pt55Args),
                               .LegalInfo = .LegalResult.MainLegalDescription,
                               .AdditionalLegals = .LegalResult.AdditionalLegalDescriptions,
                               .GrantorName = If(group.First.PrimaryGrantor Is Nothing, String.Empty, group.First.PrimaryGrantor.PartyName),
                               .GranteeName = If(group.First.PrimaryGrantee Is Nothing, String.Empty, group.First.PrimaryGrantee.PartyName),
                               .GrantorInfo = If(group.First.PrimaryGrantor Is Nothing, String.Empty,
                                    FormatHelpers.FormatAddress(group.First.PrimaryGrantor.AddressLine1,
                                                                group.First.PrimaryGrantor.AddressLine2, group.First.PrimaryGrantor.City,
                                                                group.First.PrimaryGrantor.State, group.First.PrimaryGrantor.ZipCode)),
                               .GranteeInfo = If(group.First.PrimaryGrantee Is Nothing, String.Empty,
                                    FormatHelpers.FormatAddress(group.First.PrimaryGrantee.AddressLine1,
                                                                group.First.PrimaryGrantee.AddressLine2, group.First.PrimaryGrantee.City,
                                                                group.First.PrimaryGrantee.State, group.First.PrimaryGrantee.ZipCode)),
                               .OtherGrantorName = If(group.First.OtherGrantor Is Nothing, String.Empty, group.First.OtherGrantor.PartyName),
                               .OtherGranteeName = If(group.First.OtherGrantee Is Nothing, String.Empty, group.First.OtherGrantee.PartyName),
                               .OtherGrantorInfo =
                                    If(group.First.OtherGrantor Is Nothing, String.Empty,
                                       FormatHelpers.FormatAddress(group.First.OtherGrantor.AddressLine1,
                                                                   group.First.OtherGrantor.AddressLine2, group.First.OtherGrantor.City,
                                                                   group.First.OtherGrantor.State, group.First.OtherGrantor.ZipCode)),
                               .OtherGranteeInfo =
                                    If(group.First.OtherGrantee Is Nothing, String.Empty,
                                       FormatHelpers.FormatAddress(group.First.OtherGrantee.AddressLine1,
                                                                   group.First.OtherGrantee.AddressLine2, group.First.OtherGrantee.City,
                                                                   group.First.OtherGrantee.State, group.First.OtherGrantee.ZipCode)),
                               .AdditionalGrantors =
                                    If(group.First.Parties.Where(Function(party) party.Type = PartyTypes.Grantor).Count <= 2,
                                       New List(Of PT55Party),
                                       (From party In group.First.Parties
                                        Where party.Type = PartyTypes.Grantor AndAlso party.Sort > 1
                                        Order By party.Sort
                                        Select party).ToList),
                               .AdditionalGrantees =
                                    If(group.First.Parties.Where(Function(party) party.Type = PartyTypes.Grantee).Count <= 2,
                                       New List(Of PT55Party),
                                       (From party In group.First.Parties
                                        Where party.Type = PartyTypes.Grantee AndAlso party.Sort > 1
                                        Order By party.Sort
                                        Select party).ToList),
                               .AdditionalMemo = If(group.First.Memo.Length > 160, group.First.Memo, String.Empty)
                           }).ToList
            End If

            ' LargeReportResults receives the same list instance as results. SmallReportResults is
            ' a new list holding at most the first 33 entries. If there are fewer than 33 results
            ' it holds all of them, and with zero results both lists are empty.
            Return New PT55AllReportsResult With {.LargeReportResults = results, .SmallReportResults = results.Take(33).ToList}

        End Function

    End Class
End Namespace
