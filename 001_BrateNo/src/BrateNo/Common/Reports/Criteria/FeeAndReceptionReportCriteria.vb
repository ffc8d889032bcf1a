' Holds the settings for a fee and reception report, builds a LINQ predicate over intermediate
' report items from the criteria that are set, and produces a readable summary of the filter.
' ToExpression checks each criterion in turn and passes each active one to _AppendExpression,
' always with the AND operator, so an item must satisfy every active filter. If no criterion
' applies, ToExpression returns Nothing rather than a match-all predicate. ToString describes the
' date or number range first, and adds class, book, group, department, customer and restriction
' notes only when that range text exists.
Imports System.Linq.Expressions
Imports System.Text
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Reports.Enums
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Common.Reports.Criteria
''' <summary>
''' The predicates built below are typed on FeeAndReceptionReportIntermediateItem itself, not on the
''' type parameter T.
''' </summary>
Public Class FeeAndReceptionReportCriteria(Of T As FeeAndReceptionReportIntermediateItem)
    Inherits CriteriaBase
#Region "Public Members"
    ''' <summary>
    ''' _AppendExpression matches this text after upper-casing the operator, so "and" is also
    ''' accepted.
    ''' </summary>
    Const DEFAULT_SEARCH_OPERATOR As String = "AND"

    <SearchCriteria>
    Public Property BeginDate As DateTime?
    <SearchCriteria>
    Public Property BeginDocumentNumber As String
    ''' <summary>
    ''' ClassNames, BookNames and InstrumentGroupNames are read only by ToString for display;
    ''' filtering uses the matching RestrictBy id lists.
    ''' </summary>
    Public Property BookNames As List(Of String)
    Public Property ClassNames As List(Of String)
    ''' <summary>
    ''' Like DepartmentName, CustomerName is only displayed; the customer filter itself is
    ''' RestrictByCustomer.
    ''' </summary>
    Public CustomerName As String
    Public Property DepartmentName As String
    Public Property TransposeFirstAndLastName As Boolean
    Public Property TranspositionDeliminateCharachter As String
    <SearchCriteria>
    Public Property EndDate As DateTime?
    Public Property EndDocumentNumber As String
    Public Property InstrumentGroupNames As List(Of String)
    Public Property ItemSummary As Boolean
    <SearchCriteria>
    Public Property IncludeRestrictedDocuments As Boolean
    Public Property LineLength As Integer
    Public Property ExcludePrimary As Boolean
    Public Property OnlyPrimary As Boolean
    <SearchCriteria>
    Public Property RestrictByBookTypes As List(Of Integer)
    <SearchCriteria>
    Public Property RestrictByClasses As List(Of Integer)
    <SearchCriteria>
    Public Property RestrictByCustomer As Integer?
    <SearchCriteria>
    Public Property RestrictByDepartment As List(Of Integer)
    <SearchCriteria>
    Public Property RestrictByInstrumentGroups As List(Of Integer)
    Public Property ShowAddresses As Boolean
    Public Property ShowAllParties As Boolean
    Public Property ShowAccountBreakdown As Boolean
    Public Property ShowAssessorInfo As Boolean
    Public Property ShowClasses As Boolean
    Public Property ShowCollateralInfo As Boolean
    Public Property ShowExtendedFields As Boolean
    Public Property ShowLegals As Boolean
    Public Property ShowRelatedDocuments As Boolean
    Public Property SortOrder As FeeAndReceptionReportSortOrder
    Public Property UseLongTimeFormat As Boolean
    Public Property CanViewProtectedDocuments As Boolean
#End Region

#Region "Functions"
    ''' <summary>
    ''' Create Filtered Expression
    ''' </summary>
    ''' <returns></returns>
    Public Function ToExpression() As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean))
        ' Stays Nothing if no branch below adds a filter.
        Dim returnValue As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Nothing

        ' The range applies only when both bounds are non-blank. The comparison is between
        ' strings, not numbers: with begin "100" and end "200", "1500" matches because it sorts
        ' between them character by character.
        If Not String.IsNullOrWhiteSpace(BeginDocumentNumber) AndAlso Not String.IsNullOrWhiteSpace(EndDocumentNumber) Then
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.DocumentNumber >= BeginDocumentNumber And resultItem.DocumentNumber <= EndDocumentNumber
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        ' With only a begin date, records from that date and time on match. With only an end
        ' date, no date filter is added.
        If BeginDate.HasValue AndAlso Not EndDate.HasValue Then
            ' The lambdas read this object's properties through a closure. Changing a property
            ' after ToExpression returns changes what the built predicate tests, though not which
            ' branches were included.
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RecordDateTime.Value >= BeginDate.Value
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        ' Both ends are inclusive. With EndDate at 5:00 PM, a record at exactly 5:00 PM matches,
        ' but a later one on the same day does not.
        If BeginDate.HasValue AndAlso EndDate.HasValue Then
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RecordDateTime.Value >= BeginDate.Value And resultItem.RecordDateTime.Value <= EndDate.Value
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        ' IncludeRestrictedDocuments defaults to False, so restricted instruments are excluded
        ' unless a caller opts in.
        If Not IncludeRestrictedDocuments Then
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RestrictedInstrument = False
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        ' An empty list is treated the same as Nothing, meaning no department filter is applied.
        If RestrictByDepartment IsNot Nothing AndAlso RestrictByDepartment.Any Then
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) RestrictByDepartment.Contains(resultItem.DepartmentId.Value)
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        If RestrictByBookTypes IsNot Nothing AndAlso RestrictByBookTypes.Any Then
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) RestrictByBookTypes.Contains(resultItem.BookTypeId.Value)
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        If RestrictByClasses IsNot Nothing AndAlso RestrictByClasses.Any Then
            ' An item matches if it shares at least one class id with the list. For example, item
            ' classes {3, 7} and RestrictByClasses {7, 9} match through 7.
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(model) model.DocumentClassIds.Select(Function(classId) classId).Intersect(RestrictByClasses).Any()
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        If RestrictByCustomer.HasValue Then
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.CustomerId = RestrictByCustomer.Value
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        If RestrictByInstrumentGroups IsNot Nothing AndAlso RestrictByInstrumentGroups.Any Then
            ' This uses the same at-least-one-shared-id rule as classes, applied to instrument
            ' group ids.
            Dim exp As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(model) model.InstrumentGroupIds.Select(Function(instrumentGroupId) instrumentGroupId).Intersect(RestrictByInstrumentGroups).Any()
            returnValue = _AppendExpression(returnValue, exp, DEFAULT_SEARCH_OPERATOR)
        End If

        Return returnValue
    End Function
#End Region

#Region "Overrides"

    ''' <summary>String representation.</summary>
    Public Overrides Function ToString() As String
        Dim returnValue As New StringBuilder
        ' The date range takes priority over the number range. If only BeginDate is set, no range
        ' text is written, even though ToExpression still filters from that date on.
        If BeginDate.HasValue AndAlso EndDate.HasValue Then
            ' The long format includes seconds, while the short format omits them. Both formats
            ' follow the current culture.
            If UseLongTimeFormat Then
                returnValue.Append($"By Date: {BeginDate.Value.ToShortDateString} {BeginDate.Value.ToLongTimeString} - {EndDate.Value.ToShortDateString} {EndDate.Value.ToLongTimeString}")
            Else
                returnValue.Append($"By Date: {BeginDate.Value.ToShortDateString} {BeginDate.Value.ToShortTimeString} - {EndDate.Value.ToShortDateString} {EndDate.Value.ToShortTimeString}")
            End If
        ElseIf Not String.IsNullOrWhiteSpace(BeginDocumentNumber) Then
            ' A blank EndDocumentNumber is printed as-is, giving text like "By Number: 100 - ".
            returnValue.Append($"By Number: {BeginDocumentNumber} - {EndDocumentNumber}")
        End If
        ' If neither range produced text, nothing else is added and the result is an empty string,
        ' even when other filters are set.
        If Not String.IsNullOrWhiteSpace(returnValue.ToString) Then
            Dim resultString = String.Empty
            If ClassNames IsNot Nothing AndAlso ClassNames.Any Then
                returnValue.Append("; Classes: ")
                ' Aggregate builds "A, B, ". Trim then removes the trailing space and TrimEnd
                ' removes the final comma, giving "A, B". Any comma at the end of the last name is
                ' also removed.
                resultString = ClassNames.Aggregate(resultString, Function(current, className) current & $"{className}, ")
                resultString = resultString.Trim().TrimEnd(",")
                returnValue.Append(resultString)
            End If
            If BookNames IsNot Nothing AndAlso BookNames.Any Then
                ' resultString is shared across the three lists, so it is cleared before each one
                ' is built.
                resultString = String.Empty
                returnValue.Append("; Books: ")
                resultString = BookNames.Aggregate(resultString, Function(current, bookName) current & $"{bookName}, ")
                resultString = resultString.Trim().TrimEnd(",")
                returnValue.Append(resultString)
            End If

            If InstrumentGroupNames IsNot Nothing AndAlso InstrumentGroupNames.Any Then
                resultString = String.Empty
                returnValue.Append("; Instrument groups: ")
                resultString = InstrumentGroupNames.Aggregate(resultString, Function(current, instrumentGroupName) current & $"{instrumentGroupName}, ")
                resultString = resultString.Trim().TrimEnd(",")
                returnValue.Append(resultString)
            End If

            If Not String.IsNullOrWhiteSpace(DepartmentName) Then
                returnValue.Append($"; Dept: {DepartmentName}")
            End If

            If Not String.IsNullOrWhiteSpace(CustomerName) Then
                returnValue.Append(($"; Customer: {CustomerName}"))
            End If

            ' This note mirrors the filter ToExpression adds when IncludeRestrictedDocuments is
            ' False.
            If Not IncludeRestrictedDocuments Then
                returnValue.Append("; Excluding restricted documents")
            End If
        End If

        Return returnValue.ToString
    End Function
#End Region

#Region "Private Helpers"

    ''' <summary>
    ''' Folds right into the accumulated predicate left. A Nothing left is first replaced with a
    ''' neutral starting predicate for the chosen operator.
    ''' </summary>
    Private Function _AppendExpression(ByVal left As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)), ByVal right As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)), ByVal searhOperator As String) As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean))
        Dim returnValue As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean))

        ' Any operator other than OR or AND throws InvalidOperationException.
        Select Case searhOperator.ToUpper()
            Case Is = "OR"
                If left Is Nothing Then
                    ' False is the neutral start for OR, so False OR right behaves like right
                    ' alone.
                    left = Function(model) False
                End If

                returnValue = ExpressionExtension(Of FeeAndReceptionReportIntermediateItem).[OrElse](left, right)
            Case DEFAULT_SEARCH_OPERATOR
                If left Is Nothing Then
                    ' True is the neutral start for AND, so the first active filter alone decides
                    ' the result.
                    left = Function(model) True
                End If

                returnValue = ExpressionExtension(Of FeeAndReceptionReportIntermediateItem).[AndAlso](left, right)
            Case Else
                Throw New InvalidOperationException
        End Select

        Return returnValue
    End Function
#End Region
End Class
End Namespace
