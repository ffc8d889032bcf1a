' Holds the filter settings for a revenue summary report and turns them into a LINQ predicate over
' RevenueSummaryReportItem and a one-line text summary. ToExpression checks each filter in a fixed
' order and joins each clause onto a growing predicate through _AppendExpression, always with AND.
' ToString reads the same properties to describe the selection.
Imports System.Linq.Expressions
Imports AlbeTec.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports AlbeTec.Enums
Imports AlbeTec.Reports.POCO

Namespace AlbeTec.Reports.Criteria
    Public Class RevenueSummaryReportCriteria(Of T As RevenueSummaryReportItem)
        Inherits CriteriaBase
        ''' <summary>
        ''' The only operator ToExpression passes. _AppendExpression also matches it as a Case
        ''' label, so the seed for AND depends on this exact text.
        ''' </summary>
        Const DEFAULT_SEARCH_OPERATOR = "AND"
        <SearchCriteria>
        Public Property BeginDate As Date?
        <SearchCriteria>
        Public Property BeginReceiptNumber As String
        <SearchCriteria>
        Public Property DepartmentFilter As New List(Of Integer)
        <SearchCriteria>
        Public Property EndDate As Date?
        ''' <summary>
        ''' Only ToString reads this. Filtering by instrument group uses RestrictByInstrumentGroups.
        ''' </summary>
        Public Property InstrumentGroupNames As New List(Of String)
        <SearchCriteria>
        Public Property RestrictByInstrumentGroups As New List(Of Integer)
        Public Property EndReceiptNumber As String
        Public Property UseLongTimeFormat As Boolean
        <SearchCriteria>
        Public Property CashBasis As Boolean
        <SearchCriteria>
        Public Property Accrual As Boolean
        Public Property ShowNumberOfPages As Boolean
        Public Property ShowNumberOfInstruments As Boolean
        Public Property ReportType As RevneueSummaryReceiptReportOptions
        ''' <summary>
        ''' Returns Nothing when no filter applies, so callers must handle a missing predicate. Each
        ''' clause that applies is ANDed on, so setting more properties only narrows the result.
        ''' </summary>
        Public Function ToExpression() As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))
            Dim expression As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Nothing

            ' These enum names are turned into text once, so the lambdas compare them
            ' case-insensitively against the item's string fields.
            Dim _receipt = ReceiptTypes.Receipt.ToString
            Dim _poa = ReceiptTypes.POA.ToString
            Dim _adjustment = ReceiptTypes.Adjustment.ToString
            Dim _charge = PaymentTypes.Charge.ToString

            If Not String.IsNullOrWhiteSpace(BeginReceiptNumber) AndAlso
               Not String.IsNullOrWhiteSpace(EndReceiptNumber) Then
                ' Needs both receipt numbers. The numbers are compared as text, not as numbers.
                ' The lambda reads the properties through Me, so a later change to them changes
                ' what the predicate matches.
                Dim rightSide As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Function(resultItem) resultItem.ReceiptNumber >= BeginReceiptNumber AndAlso resultItem.ReceiptNumber <= EndReceiptNumber
                expression = _AppendExpression(expression, rightSide, DEFAULT_SEARCH_OPERATOR)
            End If

            ' A begin date without an end date matches the receipts of that day.
            If BeginDate.HasValue AndAlso Not EndDate.HasValue Then
                ' Truncates to midnight and uses an exclusive next-day bound. For example, a begin
                ' of 14:30 still matches items from 00:00 up to, but not including, the next
                ' midnight. An EndDate without a BeginDate adds no date clause.
                Dim dayStart As Date = BeginDate.Value.Date
                Dim rightSide As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Function(resultItem) resultItem.ReceiptDateTime >= dayStart AndAlso resultItem.ReceiptDateTime < dayStart.AddDays(1)
                expression = _AppendExpression(expression, rightSide, DEFAULT_SEARCH_OPERATOR)
            End If

            If BeginDate.HasValue AndAlso EndDate.HasValue Then
                ' Both ends are inclusive and keep their time parts, so an EndDate at midnight
                ' leaves out the rest of that day.
                Dim rightSide As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Function(resultItem) resultItem.ReceiptDateTime >= BeginDate.Value AndAlso resultItem.ReceiptDateTime <= EndDate.Value
                expression = _AppendExpression(expression, rightSide, DEFAULT_SEARCH_OPERATOR)
            End If

            If DepartmentFilter IsNot Nothing AndAlso DepartmentFilter.Any Then
                ' Items with no department always pass. Only items whose department is set must be
                ' in the list.
                Dim rightSide As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Function(resultItem) (Not resultItem.DepartmentId.HasValue) OrElse (resultItem.DepartmentId.HasValue AndAlso DepartmentFilter.Contains(resultItem.DepartmentId.Value))
                expression = _AppendExpression(expression, rightSide, DEFAULT_SEARCH_OPERATOR)
            End If

            If CashBasis Then
                ' Cash basis means a receipt, POA or adjustment that was not paid by charge.
                Dim rightSide As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Function(resultItem) (resultItem.ReceiptType.Equals(_receipt, StringComparison.OrdinalIgnoreCase) OrElse resultItem.ReceiptType.Equals(_poa, StringComparison.OrdinalIgnoreCase) OrElse resultItem.ReceiptType.Equals(_adjustment, StringComparison.OrdinalIgnoreCase)) AndAlso (Not resultItem.PaymentType.Equals(_charge, StringComparison.OrdinalIgnoreCase))
                expression = _AppendExpression(expression, rightSide, DEFAULT_SEARCH_OPERATOR)
            End If

            If Accrual Then
                ' Accrual means a charged receipt, or any adjustment. If CashBasis is also set,
                ' both clauses are ANDed. Only adjustments with a non-charge payment satisfy both.
                Dim rightSide As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Function(resultItem) (resultItem.ReceiptType.Equals(_receipt, StringComparison.OrdinalIgnoreCase) AndAlso resultItem.PaymentType.Equals(_charge, StringComparison.OrdinalIgnoreCase)) OrElse (resultItem.ReceiptType.Equals(_adjustment, StringComparison.OrdinalIgnoreCase))
                expression = _AppendExpression(expression, rightSide, DEFAULT_SEARCH_OPERATOR)
            End If

            If RestrictByInstrumentGroups IsNot Nothing AndAlso RestrictByInstrumentGroups.Any Then
                ' Keeps an item when at least one of its instrument group ids is in the list.
                Dim rightSide As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Function(model) RestrictByInstrumentGroups.Intersect(CType(model.InstrumentGroupIds, IEnumerable(Of Integer)).Select(Function(instrumentGroupId) instrumentGroupId)).Any
                expression = _AppendExpression(expression, rightSide, DEFAULT_SEARCH_OPERATOR)
            End If

            Return expression
        End Function

        Public Overrides Function ToString() As String
            Dim builder = New Text.StringBuilder()
            ' The date text needs both dates. Otherwise the receipt range is shown when a begin
            ' number exists, even if the end number is blank.
            If BeginDate.HasValue AndAlso EndDate.HasValue Then
                If UseLongTimeFormat Then
                    builder.Append($"By Date: {BeginDate.Value.ToShortDateString()} {BeginDate.Value.ToLongTimeString()} - {EndDate.Value.ToShortDateString()} {EndDate.Value.ToLongTimeString()}; ")
                Else
                    builder.Append($"By Date: {BeginDate.Value.ToShortDateString()} {BeginDate.Value.ToShortTimeString()} - {EndDate.Value.ToShortDateString()} {EndDate.Value.ToShortTimeString()}; ")
                End If
            ElseIf Not String.IsNullOrWhiteSpace(BeginReceiptNumber) Then
                builder.Append($"By Number: {BeginReceiptNumber} - {EndReceiptNumber}; ")
            End If

            ' If both flags are set, only "Accrual based" is shown, although the filter applies
            ' both.
            If Accrual Then
                builder.Append("Accrual based; ")
            ElseIf CashBasis Then
                builder.Append("Cash based; ")
            End If

            If InstrumentGroupNames.Any Then
                Dim _instrumentGroupsAggregate = String.Empty
                builder.Append("Instrument groups: ")
                ' Builds "A, B, " from names A and B. Trim gives "A, B," and TrimEnd removes the
                ' last comma, leaving "A, B".
                _instrumentGroupsAggregate = InstrumentGroupNames.Aggregate(_instrumentGroupsAggregate, Function(current, instrumentGroupName) current + $"{instrumentGroupName}, ")
                _instrumentGroupsAggregate = _instrumentGroupsAggregate.Trim.TrimEnd(","c)
                builder.Append(_instrumentGroupsAggregate)
            End If

            ' Drops the trailing "; " and ends with a period. For example, cash basis with groups
            ' A and B gives "Cash based; Instrument groups: A, B.", and no settings give just ".".
            Return builder.ToString.Trim.TrimEnd(";"c) & "."
        End Function
        ''' <summary>
        ''' Joins two predicates. When there is no left side yet, it seeds one that does not change
        ''' the result: True for AND, False for OR. Any other operator text throws.
        ''' </summary>
        Private Function _AppendExpression(left As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)),
                                           right As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)),
                                           searhOperator As String) As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))
            Select Case searhOperator.ToUpper
                Case "OR"
                    If left Is Nothing Then left = Function(model) False
                    Return ExpressionExtension(Of RevenueSummaryReportItem).OrElse(left, right)
                Case DEFAULT_SEARCH_OPERATOR
                    If left Is Nothing Then left = Function(model) True
                    Return ExpressionExtension(Of RevenueSummaryReportItem).AndAlso(left, right)
                Case Else
                    Throw New InvalidOperationException()
            End Select
        End Function
    End Class
End Namespace
