' Finds title records that match a set of optional search criteria and pairs each title with its
' liens. Each criterion that is filled in adds one more condition to a database query. The
' matching titles are then loaded and joined in memory against the lien table. The result is one
' row per title.
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities
Imports System.Data.Entity
Imports MoreLinq
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core.Attributes

Namespace DAL
Partial Public Class TitlesDal

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LinqToSQL)>
    Public Function GetTaxwiseMatchingTitles(criteria As TaxWiseTitleCriteria) As List(Of TaxWiseSearchResultTitle)
        Using ctx = New Data.BrateNoDataContext(_connectionString)
            ' The query stays unexecuted while filters are added, so every supplied criterion is
            ' ANDed into a single database query.
            Dim titlesResult = (From te In ctx.TitleEntities
                                 Select te)

            If Not String.IsNullOrWhiteSpace(criteria.TitleNumber) Then
                ' Both sides are trimmed and lower-cased, so " ab12 " matches a stored "AB12".
                ' Blank or whitespace criteria are skipped entirely.
                titlesResult = titlesResult.Where(Function(t) t.Number.Trim().ToLower() = criteria.TitleNumber.Trim().ToLower())
            End If

            If Not String.IsNullOrWhiteSpace(criteria.OwnerName) Then
                ' A prefix match against either owner name. For example, "smi" finds a title whose
                ' OwnerName2 is "SMITH J" even if OwnerName differs. The criterion itself is not
                ' trimmed here, unlike the other text criteria.
                titlesResult = titlesResult.Where(Function(t) (t.OwnerName.Trim.ToLower().StartsWith(criteria.OwnerName.ToLower())) OrElse (t.OwnerName2.Trim.ToLower().StartsWith(criteria.OwnerName.ToLower())))
            End If

            If (criteria.IssueDate.HasValue) Then
                ' Keeps titles issued on or after the given date, and drops titles that have no
                ' issue date.
                titlesResult = titlesResult.Where(Function(t) t.IssueDate.HasValue AndAlso t.IssueDate.Value >= criteria.IssueDate.Value)
            End If

            If Not String.IsNullOrWhiteSpace(criteria.VIN) Then
                ' VIN is a prefix match, so a partial VIN such as "1hg" returns every title whose
                ' VIN starts with it.
                titlesResult = titlesResult.Where(Function(t) t.VIN.Trim.ToLower().StartsWith(criteria.VIN.Trim.ToLower()))
            End If

            If Not String.IsNullOrWhiteSpace(criteria.SalesTaxNumber) Then
                titlesResult = titlesResult.Where(Function(t) t.SalesTaxNumber.Trim.ToLower() = criteria.SalesTaxNumber.Trim.ToLower())
            End If

            If Not String.IsNullOrWhiteSpace(criteria.TypeCode) Then
                titlesResult = titlesResult.Where(Function(t) t.TypeCode.Trim.ToLower() = criteria.TypeCode.Trim.ToLower())
            End If

            If (criteria.Year.HasValue) Then
                titlesResult = titlesResult.Where(Function(t) t.Year.HasValue AndAlso t.Year.Value = criteria.Year.Value)
            End If

            If Not String.IsNullOrWhiteSpace(criteria.BodyTypeCode) Then
                titlesResult = titlesResult.Where(Function(t) t.Body.Trim.ToLower() = criteria.BodyTypeCode.Trim.ToLower())
            End If

            If Not String.IsNullOrWhiteSpace(criteria.ModelCode) Then
                titlesResult = titlesResult.Where(Function(t) t.Model.Trim.ToLower() = criteria.ModelCode.Trim.ToLower())
            End If

            If Not String.IsNullOrWhiteSpace(criteria.MakeCode) Then
                ' Matches when either make field equals the code.
                titlesResult = titlesResult.Where(Function(t) t.Make1.Trim.ToLower() = criteria.MakeCode.Trim.ToLower() OrElse t.Make2.ToLower().Trim() = criteria.MakeCode.ToLower().Trim())
            End If

            ' Runs the filtered query. Everything after this line operates on the loaded list.
            Dim titles = titlesResult.ToList()

            ' Each title-lien pair collapses to one row per title. DistinctBy keeps the first, so
            ' with 3 liens LienHolder is the holder of the first lien (liens keep no user who
            ' changed them), while licensePlates still holds all 3.
            Dim finalResult = (From t In titles
                                Group Join l In ctx.TitleLienEntities On t.TitleId Equals l.TitleId Into licensePlates = Group
                                From l In licensePlates.DefaultIfEmpty()
                                Select t, licensePlates, LienHolder = If(l Is Nothing, Nothing, l.LienHolder)).DistinctBy(Function(tr) tr.t.TitleId).ToList()

            If finalResult IsNot Nothing AndAlso finalResult.Any() Then
                Return (From fr In finalResult
                        Select New TaxWiseSearchResultTitle With {
                        .Title = fr.t,
                        .LienHolder = fr.LienHolder,
                        .LienPlates = fr.licensePlates
                            }).ToList()
            End If
        End Using
        ' When no title matches, the caller receives Nothing rather than an empty list.
        Return Nothing
    End Function
End Class
End Namespace
