' Builds the filter and the display summary for a revenue summary report from the criteria a user
' sets. ToExpression checks each criterion in turn, builds a predicate over
' RevenueSummaryReportItem for each one that is set, and chains them through _AppendExpression
' with AND, so an item must meet every active criterion. ToString describes the same criteria as a
' single sentence for the report. InstrumentGroupNames feeds only the text, and
' RestrictByInstrumentGroups feeds only the filter, so the two lists have to be kept in step by
' whoever fills them.
Imports System.Linq.Expressions
Imports System.Text
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Common.Reports.Criteria
    Public Class RevenueSummaryReportCriteria(Of T As RevenueSummaryReportItem)
        Inherits CriteriaBase

        ''' <summary>
        ''' Only "AND" and "OR" are accepted by _AppendExpression, and every call in this class
        ''' passes this value.
        ''' </summary>
        Private Const DEFAULT_SEARCH_OPERATOR As String = "AND"
        <SearchCriteria>
        Public Property BeginDate As Date?

        <SearchCriteria>
        Public Property BeginReceiptNumber As String

        <SearchCriteria>
        Public Property DepartmentFilter As New List(Of Integer)

        <SearchCriteria>
        Public Property EndDate As Date?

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
        ''' Returns Nothing when no criterion is set, so callers must handle a missing filter.
        ''' </summary>
        Public Function ToExpression() As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))

            Dim resultExpression As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) = Nothing
            ' Enum values are turned into strings because the item's ReceiptType and PaymentType
            ' are strings, and the comparisons below ignore case.
            Dim ReceiptTypeReceipt = ReceiptTypes.Receipt.ToString()
            Dim ReceiptTypePoa = ReceiptTypes.POA.ToString()

            Dim ReceiptTypeAdjustment = ReceiptTypes.Adjustment.ToString()

            Dim PaymentTypeCharge = PaymentTypes.Charge.ToString()

            ' The receipt-number range is applied only when both ends are given, and both bounds
            ' are inclusive. The comparison is a string comparison, not a numeric one.
            If Not String.IsNullOrWhiteSpace(BeginReceiptNumber) AndAlso
               Not String.IsNullOrWhiteSpace(EndReceiptNumber) Then
                Dim expressionRec As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))

                expressionRec =
                    Function(resultItem) resultItem.ReceiptNumber >= BeginReceiptNumber And
                                         resultItem.ReceiptNumber <= EndReceiptNumber
                resultExpression = _AppendExpression(resultExpression, expressionRec, DEFAULT_SEARCH_OPERATOR)

            End If
            ' Receipt date only.
            If BeginDate.HasValue AndAlso Not EndDate.HasValue Then
                Dim expressionRec As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))

                ' With only a begin date, the time part is dropped and the whole calendar day is
                ' matched. For example, a BeginDate of 14:30 on some day matches from midnight of
                ' that day up to, but not including, midnight of the next day.
                Dim dayStart As Date = BeginDate.Value.Date
                Dim nextDayStart As Date = dayStart.AddDays(1)
                expressionRec =
                    Function(resultItem) resultItem.ReceiptDateTime >= dayStart And
                                         resultItem.ReceiptDateTime < nextDayStart
                resultExpression = _AppendExpression(resultExpression, expressionRec, DEFAULT_SEARCH_OPERATOR)
            End If
            ' Receipt date.
            If BeginDate.HasValue AndAlso EndDate.HasValue Then
                Dim expressionRec As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))

                ' With both dates, the exact times are used and both bounds are inclusive, so the
                ' time of day on EndDate limits the results.
                expressionRec =
                    Function(resultItem) resultItem.ReceiptDateTime >= BeginDate.Value And
                                         resultItem.ReceiptDateTime <= EndDate.Value
                resultExpression = _AppendExpression(resultExpression, expressionRec, DEFAULT_SEARCH_OPERATOR)
            End If

            If DepartmentFilter IsNot Nothing AndAlso DepartmentFilter.Any() Then
                Dim expressionRec As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))

                ' Items with no DepartmentId always pass this check. Only items whose department
                ' is not in the list are excluded.
                expressionRec =
                    Function(resultItem) Not resultItem.DepartmentId.HasValue OrElse
                                         (resultItem.DepartmentId.HasValue AndAlso
                                          DepartmentFilter.Contains(resultItem.DepartmentId.Value))
                resultExpression = _AppendExpression(resultExpression, expressionRec, DEFAULT_SEARCH_OPERATOR)
            End If

            If CashBasis Then
                ' Receipts, adjustments and POAs.
                Dim expressionRec As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))

                ' Keeps receipts, POAs and adjustments, but drops any row paid by charge.
                expressionRec =
                    Function(resultItem) (resultItem.ReceiptType.Equals(ReceiptTypeReceipt, StringComparison.OrdinalIgnoreCase) OrElse
                                          resultItem.ReceiptType.Equals(ReceiptTypePoa, StringComparison.OrdinalIgnoreCase) OrElse
                                          resultItem.ReceiptType.Equals(ReceiptTypeAdjustment, StringComparison.OrdinalIgnoreCase)) AndAlso
                                         Not resultItem.PaymentType.Equals(PaymentTypeCharge, StringComparison.OrdinalIgnoreCase)
                resultExpression = _AppendExpression(resultExpression, expressionRec, DEFAULT_SEARCH_OPERATOR)
            End If
            If Accrual Then
                ' Adjustments
                Dim expressionRec As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))

                ' Keeps receipts paid by charge, and every adjustment. If both CashBasis and
                ' Accrual are set, the two predicates are combined with AND, so only adjustments
                ' not paid by charge remain.
                expressionRec =
                    Function(resultItem) (resultItem.ReceiptType.Equals(ReceiptTypeReceipt, StringComparison.OrdinalIgnoreCase) AndAlso
                                          resultItem.PaymentType.Equals(PaymentTypeCharge, StringComparison.OrdinalIgnoreCase)) OrElse
                                         resultItem.ReceiptType.Equals(ReceiptTypeAdjustment, StringComparison.OrdinalIgnoreCase)
                resultExpression = _AppendExpression(resultExpression, expressionRec, DEFAULT_SEARCH_OPERATOR)
            End If

            If RestrictByInstrumentGroups IsNot Nothing AndAlso RestrictByInstrumentGroups.Any() Then
                ' An item passes if it shares at least one instrument group ID with the
                ' restriction list. An empty list adds no condition.
                Dim exp As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)) =
                    Function(model) model.InstrumentGroupIds _
                        .Select(Function(instrumentGroupId) instrumentGroupId) _
                        .Intersect(RestrictByInstrumentGroups) _
                        .Any()

                resultExpression = _AppendExpression(resultExpression, exp, DEFAULT_SEARCH_OPERATOR)
            End If

            Return resultExpression
        End Function

        Public Overrides Function ToString() As String
            Dim str As New StringBuilder()

            ' A date label appears only when both dates are set, so a begin-only day filter adds
            ' nothing to the text. The receipt-number label is used only when there is no full
            ' date range, and it appears once BeginReceiptNumber is set.
            If BeginDate.HasValue AndAlso EndDate.HasValue Then
                If UseLongTimeFormat Then
                    str.Append(String.Format("By Date: {0} {1} - {2} {3}; ", BeginDate.Value.ToShortDateString(),
                        BeginDate.Value.ToLongTimeString(),
                        EndDate.Value.ToShortDateString(), EndDate.Value.ToLongTimeString()))
                Else
                    str.Append(String.Format("By Date: {0} {1} - {2} {3}; ", BeginDate.Value.ToShortDateString(),
                        BeginDate.Value.ToShortTimeString(),
                        EndDate.Value.ToShortDateString(), EndDate.Value.ToShortTimeString()))
                End If
            ElseIf Not String.IsNullOrWhiteSpace(BeginReceiptNumber) Then
                str.Append(String.Format("By Number: {0} - {1}; ", BeginReceiptNumber, EndReceiptNumber))
            End If

            ' Only one basis label is written, and Accrual wins when both flags are set.
            If Accrual Then
                str.Append("Accrual based; ")
            ElseIf CashBasis Then
                str.Append("Cash based; ")
            End If

            If InstrumentGroupNames.Any() Then
                Dim igList = String.Empty
                str.Append("Instrument groups: ")
                ' Each name is followed by ", ". For example, names A and B give "A, B, ", which
                ' the trim below turns into "A, B".
                igList = InstrumentGroupNames.Aggregate(igList,
                        Function(current, instrumentGroupName) _
                         current & String.Format("{0}, ", instrumentGroupName))
                igList = igList.Trim().TrimEnd(","c)
                str.Append(igList)
            End If

            ' Each section ends in "; ". The last separator is stripped and a period is added, so
            ' with nothing set the result is just ".".
            Return str.ToString().Trim().TrimEnd(";"c) & "."
        End Function

        ''' <summary>
        ''' Joins a new predicate onto the running one through ExpressionExtension. When there is
        ''' nothing yet to join to, it starts from a neutral seed: True for AND and False for OR, so
        ''' the first predicate alone decides the result.
        ''' </summary>
        Private Function _AppendExpression(left As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)),
                right As Expression(Of Func(Of RevenueSummaryReportItem, Boolean)),
                searhOperator As String) _
            As Expression(Of Func(Of RevenueSummaryReportItem, Boolean))
            ' The operator is upper-cased first, so "and" and "or" are also accepted. Any other
            ' value throws.
            Select Case searhOperator.ToUpper()
                Case "OR"
                    If (left Is Nothing) Then
                        left = Function(model) False
                    End If
                    Return ExpressionExtension(Of RevenueSummaryReportItem).OrElse(left, right)
                Case DEFAULT_SEARCH_OPERATOR
                    If (left Is Nothing) Then
                        left = Function(model) True
                    End If
                    Return ExpressionExtension(Of RevenueSummaryReportItem).AndAlso(left, right)
                Case Else
                    Throw New InvalidOperationException()
            End Select
        End Function
    End Class
End Namespace
