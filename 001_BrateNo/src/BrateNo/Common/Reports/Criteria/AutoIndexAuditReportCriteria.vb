' Holds the date range and instrument group choices for an auto index audit report. It renders
' them as readable text and turns them into a LINQ predicate over
' GrantorAndGranteeIndexReportIntermediateItem. ToExpression builds one predicate for each
' criterion that is set and folds it into the running result through _AppendExpression, which here
' only ever receives "AND".
Imports System.Linq.Expressions
Imports System.Text
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Common.Reports.Criteria
    Public Class AutoIndexAuditReportCriteria
        Inherits CriteriaBase

        ''' <summary>
        ''' Serves both as the operator ToExpression passes and as the Case label in
        ''' _AppendExpression, so it selects the AndAlso branch.
        ''' </summary>
        Const DEFAULT_SEARCH_OPERATOR As String = "AND"

#Region "Public Properties"
        <Core.Attributes.SearchCriteria>
        Public Property EndDate As Date?

        <Core.Attributes.SearchCriteria>
        Public Property InstrumentGroupFilters As New List(Of NameValuePairInteger)

        <Core.Attributes.SearchCriteria>
        Public Property StartDate As Date?
#End Region

#Region "Public Methods"
        Public Overrides Function ToString() As String
            Dim sb As New StringBuilder

            If StartDate.HasValue OrElse EndDate.HasValue Then
                ' Either bound may be missing, and the null-conditional then leaves that side
                ' empty, so a StartDate alone gives text ending in " - ".
                sb.Append($"By Date: {StartDate?.ToShortDateString} - {EndDate?.ToShortDateString}")
            End If

            If InstrumentGroupFilters.Any Then
                sb.Append($"; Instrument groups: ")
                Dim str As String = String.Empty
                ' Only entries with a positive Value are named, while ToExpression filters on
                ' every entry's Value; for A=1, B=0, C=3 the text is "A,C" once the trailing comma
                ' is trimmed.
                For Each result In InstrumentGroupFilters.Where(Function(x) x.Value > 0)
                    str += $"{result.Name},"
                Next
                sb.Append(str.TrimEnd(","c))
            End If

            Return sb.ToString()
        End Function

        Public Function ToExpression() As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))
            Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Nothing

            ' Each date bound is added on its own, so a single StartDate or EndDate still filters.
            If StartDate.HasValue Then
                ' The lambda reads StartDate through this instance, so the bound is the property's
                ' value when the expression is evaluated.
                Dim exprTemp As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RecordDate.Value >= StartDate.Value
                expr = _AppendExpression(expr, exprTemp, DEFAULT_SEARCH_OPERATOR)
            End If

            If EndDate.HasValue Then
                Dim exprTemp As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RecordDate.Value <= EndDate.Value
                expr = _AppendExpression(expr, exprTemp, DEFAULT_SEARCH_OPERATOR)
            End If

            If InstrumentGroupFilters.Any Then
                ' The ids are copied into a new list, so later changes to InstrumentGroupFilters
                ' leave this filter unchanged.
                Dim listOfInstrumentGroupIds As List(Of Integer) = InstrumentGroupFilters.Select(Function(f) f.Value).ToList()
                Dim exprTemp As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Function(resultItem) listOfInstrumentGroupIds.Contains(resultItem.InstrumentGroupID.Value)
                expr = _AppendExpression(expr, exprTemp, DEFAULT_SEARCH_OPERATOR)
            End If

            ' Returns Nothing when no date bound and no instrument group is set, so
            ' callers must handle a missing condition.
            Return expr
        End Function

        Private Function _AppendExpression(left As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)), right As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)), searchOperator As String) As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))
            Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))

            ' The seed is the identity value of the operator, True for AND and False for OR, so
            ' the first predicate keeps its own effect; a StartDate alone becomes True AndAlso
            ' RecordDate >= StartDate.
            Select Case searchOperator.ToUpper()
                Case "OR"
                    If left Is Nothing Then left = Function(model) False
                    expr = ExpressionExtension(Of GrantorAndGranteeIndexReportIntermediateItem).OrElse(left, right)
                Case DEFAULT_SEARCH_OPERATOR
                    If left Is Nothing Then left = Function(model) True
                    expr = ExpressionExtension(Of GrantorAndGranteeIndexReportIntermediateItem).AndAlso(left, right)
                Case Else
                    Throw New InvalidOperationException
            End Select

            Return expr
        End Function
#End Region

    End Class

End Namespace
