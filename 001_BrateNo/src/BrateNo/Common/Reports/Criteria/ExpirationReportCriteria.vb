' Holds the filter and sort choices for an expiration report and turns them into two outputs: a
' readable summary from ToString and a LINQ predicate over ExpirationReportItem from ToExpression.
' ToExpression checks each filter group in turn and folds every active one into a running
' expression through _AppendExpression. Every call passes the AND operator, so an item must match
' all active filters. If no filter is set, ToExpression returns Nothing instead of an always-true
' predicate. The sort flags only change the summary text in this class.
#Region " Imports "

Imports System.Linq.Expressions
Imports System.Text
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Reports.POCO

#End Region

Namespace BrateNo.Common.Reports.Criteria
    Public Class ExpirationReportCriteria
        Inherits CriteriaBase
#Region " Constants "
        ''' <summary>
        ''' Passed to every _AppendExpression call and also used there as the AND case label, so
        ''' changing its text changes which branch matches.
        ''' </summary>
        Private Const DEFAULT_SEARCH_OPERATOR As String = "AND"
#End Region

#Region " Properties "
        <SearchCriteria>
        Public Property DocumentNumberStart As String
        <SearchCriteria>
        Public Property DocumentNumberEnd As String
        <SearchCriteria>
        Public Property DepartmentFilter As NameValuePairInteger
        <SearchCriteria>
        Public Property StartDate As Date?
        <SearchCriteria>
        Public Property EndDate As Date?
        <SearchCriteria>
        Public Property RecordDateStart As Date?
        <SearchCriteria>
        Public Property RecordDateEnd As Date?
        ''' <summary>
        ''' Starts as an empty list so ToString and ToExpression can call Any without a null check;
        ''' setting it to Nothing makes both throw.
        ''' </summary>
        <SearchCriteria>
        Public Property InstrumentFilters As New List(Of NameValuePairInteger)
        ''' <summary>
        ''' Applies to whichever sort flag ToString reports; if no sort flag is set, ToString still
        ''' ends with " ASC" or " DESC".
        ''' </summary>
        Public Property OrderDescending As Boolean
        ''' <summary>
        ''' The sort flags can all be set at once; ToString reports only the first true one, checked
        ''' in the order expiration date, document number, grantor, grantee, instrument.
        ''' </summary>
        Public Property OrderByDocNumber As Boolean
        Public Property OrderByExpirationDate As Boolean
        Public Property OrderByGrantor As Boolean
        Public Property OrderByGrantee As Boolean
        Public Property OrderByInstrument As Boolean
#End Region

#Region " Public Methods "
        ''' <summary>
        ''' Joins the sections directly. Only the instrument, department and sort sections begin
        ''' with "; ", so the date and number sections run together when more than one is present.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim feeReportString As New StringBuilder

            ' Either end of the range may be missing; a missing end shows as "N/A", so a start
            ' date alone gives "By Expiration Date: <start> - N/A".
            If (StartDate.HasValue OrElse EndDate.HasValue) Then
                feeReportString.Append(String.Format("By Expiration Date: {0} - {1}",
                                            If(StartDate.HasValue, StartDate.Value.ToShortDateString, "N/A"),
                                            If(EndDate.HasValue, EndDate.Value.ToShortDateString, "N/A")))
            End If
            If (RecordDateStart.HasValue OrElse RecordDateEnd.HasValue) Then
                feeReportString.Append(String.Format("By Record Date: {0} - {1}",
                                            If(RecordDateStart.HasValue, RecordDateStart.Value.ToShortDateString, "N/A"),
                                            If(RecordDateEnd.HasValue, RecordDateEnd.Value.ToShortDateString, "N/A")))
            End If
            ' The number range appears here only when both ends are set, while ToExpression also
            ' filters on a single end.
            If (Not String.IsNullOrWhiteSpace(DocumentNumberStart) AndAlso Not String.IsNullOrWhiteSpace(DocumentNumberEnd)) Then
                feeReportString.Append(String.Format("By Number: {0} - {1}", DocumentNumberStart, DocumentNumberEnd))
            End If
            If (InstrumentFilters.Any) Then
                feeReportString.Append("; Instruments: ")
                Dim instrumentFiltersStr As String = String.Empty
                Dim instrumentFiltersCount As Integer = 0
                ' The counter is compared with Count to leave the comma off the last name; names
                ' A, B, C build "A, B, C " and TrimEnd then removes the trailing space.
                For Each item As NameValuePairInteger In InstrumentFilters
                    instrumentFiltersCount += 1
                    instrumentFiltersStr &= String.Format("{0}{1} ", item.Name, If(instrumentFiltersCount = InstrumentFilters.Count, "", ","))

                Next
                feeReportString.Append(instrumentFiltersStr.TrimEnd)
            End If
            ' A department whose Value is zero or less counts as no filter, the same rule
            ' ToExpression uses.
            If (DepartmentFilter IsNot Nothing AndAlso DepartmentFilter.Value > 0) Then
                feeReportString.Append(String.Format("; Department: {0}", DepartmentFilter.Name))
            End If
            If OrderByExpirationDate Then
                feeReportString.Append("; Sort by Expiration Date")
            ElseIf OrderByDocNumber Then
                feeReportString.Append("; Sort by Document Number")
            ElseIf OrderByGrantor Then
                feeReportString.Append("; Sort by Grantor")
            ElseIf OrderByGrantee Then
                feeReportString.Append("; Sort by Grantee")
            ElseIf OrderByInstrument Then
                feeReportString.Append("; Sort by Instrument")
            End If
            If OrderDescending Then
                feeReportString.Append(" DESC")
            Else
                feeReportString.Append(" ASC")
            End If
            Return feeReportString.ToString
        End Function
        ''' <summary>
        ''' Returns Nothing when no filter is active, so callers must handle that case. The lambdas
        ''' read the properties of this instance, so they see values at the time the expression is
        ''' evaluated, not when it is built.
        ''' </summary>
        Public Function ToExpression() As Expression(Of Func(Of ExpirationReportItem, Boolean))
            Dim expressionFrstQry As Expression(Of Func(Of ExpirationReportItem, Boolean)) = Nothing
            ' Both bounds are inclusive. The HasValue test drops items that have no expiration
            ' date. The both-ends case is tested first so the single-bound branches only handle
            ' one open end.
            If (StartDate.HasValue AndAlso EndDate.HasValue) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.ExpirationDate.HasValue And
                                         (resultItem.ExpirationDate.Value >= StartDate.Value And
                                          resultItem.ExpirationDate.Value <= EndDate.Value)
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            ElseIf (StartDate.HasValue) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.ExpirationDate.HasValue And
                                         resultItem.ExpirationDate.Value >= StartDate.Value
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            ElseIf (EndDate.HasValue) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.ExpirationDate.HasValue And
                                         resultItem.ExpirationDate.Value <= EndDate.Value
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            End If
            ' Inclusive bounds again. Because the both-set case comes first, it makes no
            ' difference that the end-only branch is tested before the start-only one.
            If (RecordDateStart.HasValue AndAlso RecordDateEnd.HasValue) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.RecordDate.Value >= RecordDateStart.Value And
                                         resultItem.RecordDate.Value <= RecordDateEnd.Value
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            ElseIf (RecordDateEnd.HasValue) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.RecordDate.Value <= RecordDateEnd.Value
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            ElseIf (RecordDateStart.HasValue) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.RecordDate.Value >= RecordDateStart.Value
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            End If
            ' Document numbers are compared as strings, not as numbers, so a range of "100" to
            ' "200" also matches "1500".
            If (Not String.IsNullOrWhiteSpace(DocumentNumberStart) AndAlso Not String.IsNullOrWhiteSpace(DocumentNumberEnd)) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.DocumentNumber >= DocumentNumberStart And
                                         resultItem.DocumentNumber <= DocumentNumberEnd
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            ElseIf (Not String.IsNullOrWhiteSpace(DocumentNumberStart)) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.DocumentNumber >= DocumentNumberStart
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            ElseIf (Not String.IsNullOrWhiteSpace(DocumentNumberEnd)) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.DocumentNumber <= DocumentNumberEnd
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            End If
            If (InstrumentFilters.Any) Then
                ' The IDs are copied into a plain list first, so the predicate tests membership
                ' against integer values instead of the NameValuePairInteger objects.
                Dim instrumentFilterIds = InstrumentFilters.Select(Function(item) item.Value).ToList
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) instrumentFilterIds.Contains(resultItem.InstrumentId)
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            End If
            If (DepartmentFilter IsNot Nothing AndAlso DepartmentFilter.Value > 0) Then
                Dim lambda As Expression(Of Func(Of ExpirationReportItem, Boolean)) =
                    Function(resultItem) resultItem.DepartmentID.Value = DepartmentFilter.Value
                expressionFrstQry = _AppendExpression(expressionFrstQry, lambda, DEFAULT_SEARCH_OPERATOR)
            End If

            Return expressionFrstQry
        End Function
        ''' <summary>
        ''' Chains one predicate onto the running one. When left is Nothing, it is seeded with the
        ''' neutral value for the operator: False for OR, True for AND. The first filter therefore
        ''' becomes "True AndAlso filter", which equals the filter alone. The combining is done by
        ''' ExpressionExtension.
        ''' </summary>
        Private Function _AppendExpression(left As Expression(Of Func(Of ExpirationReportItem, Boolean)),
                                   right As Expression(Of Func(Of ExpirationReportItem, Boolean)),
                                   searhOperator As String) As Expression(Of Func(Of ExpirationReportItem, Boolean))
            Dim resultExpression As Expression(Of Func(Of ExpirationReportItem, Boolean))
            ' Upper-casing makes the operator case-insensitive, so "and" and "And" also pick the
            ' AND branch.
            Select Case searhOperator.ToUpper
                Case "OR"
                    If left Is Nothing Then left = Function(model) False
                    resultExpression = ExpressionExtension(Of ExpirationReportItem).OrElse(left, right)
                Case DEFAULT_SEARCH_OPERATOR
                    If left Is Nothing Then left = Function(model) True
                    resultExpression = ExpressionExtension(Of ExpirationReportItem).AndAlso(left, right)
                ' Any operator other than AND or OR throws, so a mistyped operator fails at once
                ' instead of silently dropping a filter.
                Case Else
                    Throw New InvalidOperationException
            End Select
            Return resultExpression
        End Function
#End Region


    End Class

End Namespace
