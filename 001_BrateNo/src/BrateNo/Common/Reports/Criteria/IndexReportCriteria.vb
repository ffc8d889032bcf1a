' Holds the filter and sort options for an index report and turns them into two outputs: a
' one-line readable summary (ToString) and a LINQ predicate over
' GrantorAndGranteeIndexReportIntermediateItem (ToExpression). Both methods read the same
' properties independently, so a new filter must be added to each to appear in both. ToExpression
' builds one predicate per active filter and folds them together through _AppendExpression, always
' with AND. The sort flags feed only the summary text here.
Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Text
Imports Newtonsoft.Json
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Criteria
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.POCO


Namespace BrateNo.Common.Reports.Criteria


    ''' <summary>
    ''' A filter counts as inactive when its list is empty, its object is Nothing, a date or number
    ''' bound is missing, or its flag is False.
    ''' </summary>
    Public Class IndexReportCriteria
        Inherits CriteriaBase

        ''' <summary>
        ''' Passed as the operator on every append and reused as a Select Case label in
        ''' _AppendExpression, so every filter is joined with AND.
        ''' </summary>
        Const DEFAULT_SEARCH_OPERATOR = "AND"

        <SearchCriteria()>
        Public Property BookTypeFilters As List(Of NameValuePairInteger)

        <SearchCriteria()>
        Public Property DepartmentFilters As List(Of NameValuePairInteger)

        <SearchCriteria()>
        Public Property DocumentClassFilters As List(Of NameValuePairInteger)

        <SearchCriteria()>
        Public Property DocumentNumberStart As String

        <SearchCriteria()>
        Public Property DocumentNumberEnd As String

        <SearchCriteria()>
        Public Property EndDate As Date?

        <SearchCriteria()>
        Public Property ExcludeDocumentsWithLegals As Boolean

        <SearchCriteria()>
        Public Property InstrumentGroupFilters As List(Of NameValuePairInteger)

        <SearchCriteria()>
        Public Property StartDate As Date?

        <SearchCriteria()>
        Public Property UserIdFilter As NameValuePairInteger

        <SearchCriteria()>
        Public Property CanViewProtectedFields As Boolean

        Public Property GranteeReport As Boolean       'Used for sorting logic only - not filters.

        Public Property GrantorReport As Boolean       'Used for sorting logic only - not filters.

        Public Property OrderByParty As Boolean       'Used for sorting logic only - not filters.

        Public Property OrderByPartyFirstLetterThenDocNumber As Boolean       'Used for sorting logic only - not filters.

        Public Property ReceptionReport As Boolean       'Used for sorting logic only - not filters.


        ''' <summary>
        ''' Only the four lists are created here, so ToString and ToExpression can call Any() on
        ''' them; dates, number bounds and UserIdFilter start as Nothing, meaning no filter.
        ''' </summary>
        Public Sub New()
            BookTypeFilters = New List(Of NameValuePairInteger)
            DepartmentFilters = New List(Of NameValuePairInteger)
            DocumentClassFilters = New List(Of NameValuePairInteger)
            InstrumentGroupFilters = New List(Of NameValuePairInteger)
        End Sub


        ''' <summary>
        ''' Sections are appended in a fixed order, each after a "; " separator, so the text reads
        ''' like "By Date: x - y; Classes: A,B; Dept: D".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim strSummary As New StringBuilder()

            'Date range

            If StartDate.HasValue AndAlso EndDate.HasValue Then
                ' A range is shown only when both ends are set; a single start or end date is left
                ' out here and in ToExpression.
                strSummary.Append(String.Format("By Date: {0} - {1}", StartDate.Value.ToShortDateString(), EndDate.Value.ToShortDateString()))
            End If

            'Document number range

            If Not String.IsNullOrWhiteSpace(DocumentNumberStart) AndAlso Not String.IsNullOrWhiteSpace(DocumentNumberEnd) Then
                ' The separator is added only when the date section already wrote something.
                If strSummary.Length > 0 Then strSummary.Append("; ")
                strSummary.Append(String.Format("By Number: {0} - {1}", DocumentNumberStart, DocumentNumberEnd))
            End If

            'Classes

            If DocumentClassFilters.Any() Then
                strSummary.Append("; Classes: ")
                Dim sClasses = String.Empty
                For Each item As NameValuePairInteger In DocumentClassFilters
                    sClasses &= String.Format("{0},", item.Name)
                Next

                ' Each name is written with a trailing comma and the last one is trimmed, so names
                ' "A" and "B" give "A,B,", which becomes "A,B".
                strSummary.Append(sClasses.TrimEnd(","))
            End If

            'Books

            If BookTypeFilters.Any() Then
                strSummary.Append("; Books: ")
                Dim sBooks = String.Empty

                For Each item As NameValuePairInteger In BookTypeFilters
                    sBooks &= String.Format("{0},", item.Name)
                Next

                strSummary.Append(sBooks.TrimEnd(","))
            End If

            'Instrument Groups

            If InstrumentGroupFilters.Any() Then
                strSummary.Append("; Instrument groups: ")
                Dim sInstrumentGroups = String.Empty

                For Each item As NameValuePairInteger In InstrumentGroupFilters
                    sInstrumentGroups &= String.Format("{0},", item.Name)
                Next

                strSummary.Append(sInstrumentGroups.TrimEnd(","))
            End If


            ' The department is named only when exactly one is selected; with two or more,
            ' ToExpression still filters on all of them but the summary omits them.
            If DepartmentFilters.Count = 1 Then
                strSummary.Append(String.Format("; Dept: {0}", DepartmentFilters(0).Name))
            End If

            If UserIdFilter IsNot Nothing Then
                strSummary.Append(String.Format("; User: {0}", UserIdFilter.Name))
            End If

            If ExcludeDocumentsWithLegals Then
                strSummary.Append("; Excluding documents with legals")
            End If


            ' OrderByParty is checked before the first-letter option, and GrantorReport before
            ' GranteeReport. If neither report flag is set, no sort text is added.
            If OrderByParty Then

                If GrantorReport Then
                    strSummary.Append("; Sort by Grantor")

                ElseIf GranteeReport Then
                    strSummary.Append("; Sort by Grantee")

                End If

            ElseIf OrderByPartyFirstLetterThenDocNumber Then

                If GrantorReport Then
                    strSummary.Append("; Sort by Grantor (1st Letter)/DocNo")

                ElseIf GranteeReport Then
                    strSummary.Append("; Sort by Grantee (1st Letter)/DocNo")

                End If

            End If

            If ReceptionReport Then
            End If

            Return strSummary.ToString()
        End Function


        ''' <summary>
        ''' Returns Nothing when no filter is active, because criteria only changes when a predicate
        ''' is appended; callers must handle that case.
        ''' </summary>
        Public Function ToExpression() As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))
            Dim criteria As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Nothing

            'Date range

            If StartDate.HasValue AndAlso EndDate.HasValue Then
                ' Both bounds are inclusive. The lambda reads StartDate and EndDate through Me, so
                ' later changes to those properties are seen when the expression is evaluated.
                Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RecordDate.Value >= StartDate.Value And resultItem.RecordDate.Value <= EndDate.Value
                criteria = _AppendExpression(criteria, expr, DEFAULT_SEARCH_OPERATOR)
            End If


            'Document number range

            If Not String.IsNullOrWhiteSpace(DocumentNumberStart) AndAlso Not String.IsNullOrWhiteSpace(DocumentNumberEnd) Then
                ' Numbers are compared as strings, not numerically, so "1500" falls between "100"
                ' and "200" because the comparison goes character by character.
                Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.DocumentNumber >= DocumentNumberStart And resultItem.DocumentNumber <= DocumentNumberEnd
                criteria = _AppendExpression(criteria, expr, DEFAULT_SEARCH_OPERATOR)
            End If


            'Filtered results

            If DocumentClassFilters.Any() Then
                ' The IDs are copied into a local list before the lambda is built, so this filter
                ' uses the selection as it was when ToExpression ran.
                Dim classIDFilters = DocumentClassFilters.Select(Function(item) item.Value).ToList()
                ' Matches an item when its class ID is one of the selected Values. The same
                ' pattern is used for book types, instrument groups and departments below.
                Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) classIDFilters.Contains(resultItem.DocumentClassID.Value)
                criteria = _AppendExpression(criteria, expr, DEFAULT_SEARCH_OPERATOR)
            End If

            If BookTypeFilters.Any() Then
                Dim bookTypeIDFilters = BookTypeFilters.Select(Function(item) item.Value).ToList()
                Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) bookTypeIDFilters.Contains(resultItem.BookTypeID.Value)
                criteria = _AppendExpression(criteria, expr, DEFAULT_SEARCH_OPERATOR)
            End If

            If InstrumentGroupFilters.Any() Then
                Dim instrumentGroupIDFilters = InstrumentGroupFilters.Select(Function(item) item.Value).ToList()
                Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) instrumentGroupIDFilters.Contains(resultItem.InstrumentGroupID.Value)
                criteria = _AppendExpression(criteria, expr, DEFAULT_SEARCH_OPERATOR)
            End If

            If DepartmentFilters.Any() Then
                Dim departmentIDFilters = DepartmentFilters.Select(Function(item) item.Value).ToList()
                Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) departmentIDFilters.Contains(resultItem.DepartmentID.Value)
                criteria = _AppendExpression(criteria, expr, DEFAULT_SEARCH_OPERATOR)
            End If

            If UserIdFilter IsNot Nothing Then
                ' Keeps only items whose creator ID equals the selected user's Value.
                Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.CreatorID.Value = UserIdFilter.Value
                criteria = _AppendExpression(criteria, expr, DEFAULT_SEARCH_OPERATOR)
            End If

            If ExcludeDocumentsWithLegals Then
                ' Keeps only items with no legals; when the flag is False, no predicate is added
                ' and items with legals are not excluded.
                Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.HasLegals = False
                criteria = _AppendExpression(criteria, expr, DEFAULT_SEARCH_OPERATOR)
            End If


            Return criteria
        End Function

        '-------------------------------------------

        Private Function _AppendExpression(left As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)), right As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)), searhOperator As String) As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))

            ' The operator is upper-cased before matching, so "and" and "AND" both pick the AND
            ' branch.
            Select Case searhOperator.ToUpper()
                Case "OR"

                    ' False is the neutral start for OR: False OrElse p behaves as p, so the first
                    ' predicate stands alone.
                    If left Is Nothing Then left = Function(model) False

                    Return ExpressionExtension(Of GrantorAndGranteeIndexReportIntermediateItem).[OrElse](left, right)

                Case DEFAULT_SEARCH_OPERATOR

                    ' True is the neutral start for AND, so the first appended predicate acts
                    ' alone. For example, True AndAlso dateRange reduces to dateRange.
                    If left Is Nothing Then left = Function(model) True

                    Return ExpressionExtension(Of GrantorAndGranteeIndexReportIntermediateItem).[AndAlso](left, right)

            End Select

            ' Reached only when the operator is neither "OR" nor "AND" in any letter case.
            Throw New InvalidOperationException

        End Function

    End Class

End Namespace
