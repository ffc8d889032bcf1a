' Holds the date-range and instrument-group filters for an audit report. It renders them as
' readable text and turns them into a LINQ expression predicate over
' GrantorAndGranteeIndexReportIntermediateItem. Both ToString and ToExpression read the same three
' properties. ToExpression builds one lambda per filter that is set and folds them together
' through _AppendExpression using AND.
Imports System.Linq.Expressions
Imports System.Text
Imports BrateNo.Common.Core.Extensions
Imports AlbeTec.Reports.POCO

Namespace AlbeTec.Reports.Criteria

    Public Class AutoIndexAuditReportCriteria

        Inherits AlbeTec.Core.CriteriaBase

        ''' <summary>
        ''' The operator ToExpression uses to join every filter; it also serves as the AND label in
        ''' _AppendExpression's Select Case.
        ''' </summary>
        Private Const DEFAULT_SEARCH_OPERATOR = "AND"

        <BrateNo.Common.Core.Attributes.SearchCriteria()>
        Public Property EndDate As Nullable(Of Date)

        <BrateNo.Common.Core.Attributes.SearchCriteria()>
        Public Property InstrumentGroupFilters As New List(Of AlbeTec.Core.NameValuePairInteger)

        <BrateNo.Common.Core.Attributes.SearchCriteria()>
        Public Property StartDate As Nullable(Of Date)

        Public Overrides Function ToString() As String

            Dim sb As New StringBuilder()

            ' Dates appear only when both ends are set; a lone StartDate or EndDate is ignored
            ' here and in ToExpression.
            If Me.StartDate.HasValue AndAlso Me.EndDate.HasValue Then
                sb.Append($"By Date: {Me.StartDate.Value.ToShortDateString()} - {Me.EndDate.Value.ToShortDateString()}")
            End If
            If Me.InstrumentGroupFilters.Any() Then
                sb.Append("; Instrument groups: ")
                Dim instrumentGroups As String = String.Empty
                ' Only groups with a positive Value are named; for groups A(3) and B(0) the text
                ' reads "; Instrument groups: A".
                For Each instrGroup In Me.InstrumentGroupFilters.Where(Function(x) x.Value > 0)
                    instrumentGroups &= $"{instrGroup.Name},"
                Next
                ' Drops the comma left after the last name.
                sb.Append(instrumentGroups.TrimEnd(","c))
            End If

            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Converts the criteria into an express tree based criteria.
        ''' </summary>
        Public Function ToExpression() As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))

            Dim _expression As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Nothing
            Dim expressionForDates As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Nothing
            Dim expressionForInstrGroup As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Nothing

            If Me.StartDate.HasValue AndAlso Me.EndDate.HasValue Then
                ' Both bounds are inclusive, and full Date values are compared, so the time of day
                ' counts.
                expressionForDates = Function(resultItem) resultItem.RecordDate.Value >= Me.StartDate.Value AndAlso
                                                          resultItem.RecordDate.Value <= Me.EndDate.Value
                _expression = _AppendExpression(_expression, expressionForDates, DEFAULT_SEARCH_OPERATOR)
            End If

            If Me.InstrumentGroupFilters.Any() Then
                ' Every Value is captured into the list, zero and negative ones included.
                Dim instrumentGroupIDs As List(Of Integer) = Me.InstrumentGroupFilters.Select(Function(item) item.Value).ToList()
                expressionForInstrGroup = Function(resultItem) instrumentGroupIDs.Contains(resultItem.InstrumentGroupID.Value)
                _expression = _AppendExpression(_expression, expressionForInstrGroup, DEFAULT_SEARCH_OPERATOR)
            End If

            ' Stays Nothing when neither filter is set.
            Return _expression

        End Function

        Private Function _AppendExpression(left As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)),
                                           right As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)),
                                           searchOperator As String) As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))
            ' ToUpper makes the match case-insensitive; any operator other than OR or AND throws.
            Select Case searchOperator.ToUpper()
                Case "OR"
                    If left Is Nothing Then
                        ' False is the identity for OrElse, so False OrElse right is equivalent to
                        ' right.
                        left = Function(model) False
                    End If
                    Return BrateNo.Common.Core.Extensions.ExpressionExtension(Of GrantorAndGranteeIndexReportIntermediateItem).OrElse(left, right)
                Case DEFAULT_SEARCH_OPERATOR
                    If left Is Nothing Then
                        ' True is the identity for AndAlso, so the first filter appended gives
                        ' True AndAlso dates, which is equivalent to the date test alone.
                        left = Function(model) True
                    End If
                    Return BrateNo.Common.Core.Extensions.ExpressionExtension(Of GrantorAndGranteeIndexReportIntermediateItem).AndAlso(left, right)
                Case Else
                    Throw New InvalidOperationException
            End Select
        End Function

    End Class

End Namespace
