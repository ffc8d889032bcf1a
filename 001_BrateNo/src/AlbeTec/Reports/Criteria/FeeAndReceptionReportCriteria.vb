' Holds the options for a fee and reception report and turns the filtering ones into one LINQ
' predicate over FeeAndReceptionReportIntermediateItem rows, plus a one-line caption. ToExpression
' checks each filter option in turn. When an option is set, it builds a small lambda and joins it
' onto the running predicate through _AppendExpression, which starts an empty chain from a neutral
' True or False. ToString reads the display names (ClassNames, BookNames, DepartmentName,
' CustomerName) rather than the ID lists, so the caller must fill both sets for the caption to
' describe the filter.
Imports AlbeTec.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports AlbeTec.Reports.Enums
Imports AlbeTec.Reports.POCO
Imports System.Linq.Expressions

Namespace AlbeTec.Reports.Criteria
    Public Class FeeAndReceptionReportCriteria(Of t As FeeAndReceptionReportIntermediateItem)
        Inherits CriteriaBase

#Region "Members"
        ''' <summary>
        ''' Used both as the operator that ToExpression passes and as the Case label in
        ''' _AppendExpression, so every filter built here is joined with AND. The value must stay
        ''' uppercase to match the ToUpper'd operator.
        ''' </summary>
        Private Const DEFAULT_SEARCH_OPERATOR As String = "AND"
#End Region

#Region "Constructor"
        Public Sub New()

        End Sub
#End Region

#Region "Properties"
        <SearchCriteria()>
        Public Property BeginDate As Date?
        <SearchCriteria()>
        Public Property BeginDocumentNumber As String


        Public Property BookNames As List(Of String)


        Public Property ClassNames As List(Of String)


        Public CustomerName As String
        Public Property DepartmentName As String

        Public Property TransposeFirstAndLastName As Boolean
        Public Property TranspositionDeliminateCharachter As String

        <SearchCriteria()>
        Public Property EndDate As Date?
        Public Property EndDocumentNumber As String

        Public Property InstrumentGroupNames As List(Of String)
        Public Property ItemSummary As Boolean
        <SearchCriteria()>
        Public Property IncludeRestrictedDocuments As Boolean
        Public Property LineLength As Integer
        Public Property ExcludePrimary As Boolean
        Public Property OnlyPrimary As Boolean
        <SearchCriteria()>
        Public Property RestrictByBookTypes As List(Of Integer)
        <SearchCriteria()>
        Public Property RestrictByClasses As List(Of Integer)
        <SearchCriteria()>
        Public Property RestrictByCustomer As Integer?
        <SearchCriteria()>
        Public Property RestrictByDepartment As List(Of Integer)
        <SearchCriteria()>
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

#End Region

#Region "Methods"

        ''' <summary>
        ''' Returns Nothing when no filter applies, which happens only when
        ''' IncludeRestrictedDocuments is True and every other filter is unset, so callers must
        ''' handle a missing predicate. The lambdas hold a reference to this instance and read its
        ''' properties when the predicate is evaluated, not when it is built, so changing the
        ''' criteria afterwards changes the filter.
        ''' </summary>
        Public Function ToExpression() As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean))
            Dim result As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Nothing
            ' The number range applies only when both ends are non-blank, and one end alone adds
            ' nothing. The comparison is by string order: with Begin "100" and End "200", the
            ' number "1500" matches because "1" sorts before "2".
            If Not String.IsNullOrWhiteSpace(Me.BeginDocumentNumber) AndAlso Not String.IsNullOrWhiteSpace(Me.EndDocumentNumber) Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.DocumentNumber >= Me.BeginDocumentNumber And resultItem.DocumentNumber <= Me.EndDocumentNumber
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            ' With only a begin date, rows from that date and time on match. With only an end
            ' date, no date filter is added.
            If Me.BeginDate.HasValue AndAlso Not Me.EndDate.HasValue Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RecordDateTime.Value >= Me.BeginDate.Value
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            ' Both ends are inclusive and times are compared along with dates. With an end of 1/31
            ' 17:00, a row recorded at exactly 17:00 that day is kept and one at 17:01 is not.
            If Me.BeginDate.HasValue AndAlso Me.EndDate.HasValue Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RecordDateTime.Value >= Me.BeginDate.Value And resultItem.RecordDateTime.Value <= Me.EndDate.Value
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            ' A Boolean starts False, so restricted documents are dropped unless the caller opts
            ' in.
            If Not Me.IncludeRestrictedDocuments Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.RestrictedInstrument = False
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            ' A Nothing or empty ID list means no restriction, not match-nothing. A row is kept
            ' when its single DepartmentId is in the list.
            If Me.RestrictByDepartment IsNot Nothing AndAlso Me.RestrictByDepartment.Any Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) Me.RestrictByDepartment.Contains(resultItem.DepartmentId.Value)
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            If Me.RestrictByBookTypes IsNot Nothing AndAlso Me.RestrictByBookTypes.Any Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) Me.RestrictByBookTypes.Contains(resultItem.BookTypeId.Value)
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            ' A document carries several class IDs and matches when at least one of them is in
            ' RestrictByClasses. For example, classes {3, 7} against a list of {7, 9} overlap on 7
            ' and match.
            If Me.RestrictByClasses IsNot Nothing AndAlso Me.RestrictByClasses.Any Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(model) model.DocumentClassIds.Select(Function(classId) classId).Intersect(Me.RestrictByClasses).Any
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            ' Exact match on one customer ID. Nothing means every customer.
            If Me.RestrictByCustomer.HasValue Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(resultItem) resultItem.CustomerId = Me.RestrictByCustomer.Value
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            ' Same any-overlap rule as the class filter, applied to the row's instrument group
            ' IDs.
            If Me.RestrictByInstrumentGroups IsNot Nothing AndAlso Me.RestrictByInstrumentGroups.Any Then
                Dim expression As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)) = Function(model) model.InstrumentGroupIds.Select(Function(instrumentGroupId) instrumentGroupId).Intersect(Me.RestrictByInstrumentGroups).Any
                result = _AppendExpression(result, expression, DEFAULT_SEARCH_OPERATOR)
            End If

            Return result
        End Function

        ''' <summary>
        ''' Nothing is written unless a full date range or a begin document number is present, and
        ''' the date range wins when both are set. Without either of those, the later sections are
        ''' skipped as well and an empty string is returned.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim result As New Text.StringBuilder

            If Me.BeginDate.HasValue AndAlso Me.EndDate.HasValue Then
                If Me.UseLongTimeFormat Then
                    result.Append(String.Format("By Date: {0} {1} - {2} {3}", Me.BeginDate.Value.ToShortDateString(), Me.BeginDate.Value.ToLongTimeString(), Me.EndDate.Value.ToShortDateString(), Me.EndDate.Value.ToLongTimeString()))
                Else
                    result.Append(String.Format("By Date: {0} {1} - {2} {3}", Me.BeginDate.Value.ToShortDateString(), Me.BeginDate.Value.ToShortTimeString(), Me.EndDate.Value.ToShortDateString(), Me.EndDate.Value.ToShortTimeString()))
                End If
            ElseIf Not String.IsNullOrWhiteSpace(Me.BeginDocumentNumber) Then
                ' Only the begin number is checked here, so a blank end number produces text such
                ' as "By Number: 100 - ".
                result.Append(String.Format("By Number: {0} - {1}", Me.BeginDocumentNumber, Me.EndDocumentNumber))
            End If
            If Not String.IsNullOrWhiteSpace(result.ToString()) Then
                Dim labelTextBuilder As String = String.Empty
                If Me.ClassNames IsNot Nothing AndAlso Me.ClassNames.Any Then
                    result.Append("; Classes: ")
                    ' Each name is appended with ", ". Trim then drops the final space and TrimEnd
                    ' drops the final comma, so {"Deed", "Lien"} becomes "Deed, Lien".
                    labelTextBuilder = Me.ClassNames.Aggregate(labelTextBuilder, Function(current, className) current & String.Format("{0}, ", className))
                    labelTextBuilder = labelTextBuilder.Trim().TrimEnd(",")
                    result.Append(labelTextBuilder)
                End If
                If Me.BookNames IsNot Nothing AndAlso Me.BookNames.Any Then
                    ' Reset so that names from the class section do not carry into this list. The
                    ' class section needs no reset because the builder starts empty.
                    labelTextBuilder = String.Empty
                    result.Append("; Books: ")
                    labelTextBuilder = Me.BookNames.Aggregate(labelTextBuilder, Function(current, bookName) current & String.Format("{0}, ", bookName))
                    labelTextBuilder = labelTextBuilder.Trim().TrimEnd(",")
                    result.Append(labelTextBuilder)
                End If
                If Me.InstrumentGroupNames IsNot Nothing AndAlso Me.InstrumentGroupNames.Any Then
                    labelTextBuilder = String.Empty
                    result.Append("; Instrument groups: ")
                    labelTextBuilder = Me.InstrumentGroupNames.Aggregate(labelTextBuilder, Function(current, instrumentGroupName) current & String.Format("{0}, ", instrumentGroupName))
                    labelTextBuilder = labelTextBuilder.Trim().TrimEnd(",")
                    result.Append(labelTextBuilder)
                End If
                If Not String.IsNullOrWhiteSpace(Me.DepartmentName) Then
                    result.Append(String.Format("; Dept: {0}", Me.DepartmentName))
                End If
                If Not String.IsNullOrWhiteSpace(Me.CustomerName) Then
                    result.Append(String.Format("; Customer: {0}", Me.CustomerName))
                End If
                ' Mirrors the default restricted-document filter in ToExpression so that the
                ' caption states it.
                If Not Me.IncludeRestrictedDocuments Then
                    result.Append("; Excluding restricted documents")
                End If
            End If

            Return result.ToString()
        End Function

#End Region

#Region "HelperMethods"

        ''' <summary>
        ''' Joins two predicates with the given operator, case-insensitively. When there is no left
        ''' side yet, it starts from the neutral value for the operator, True for AND and False for
        ''' OR, so the first condition alone decides the result. Any other operator throws
        ''' InvalidOperationException.
        ''' </summary>
        Private Function _AppendExpression(left As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)), right As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean)), searhOperator As String) As Expression(Of Func(Of FeeAndReceptionReportIntermediateItem, Boolean))

            Select Case searhOperator.ToUpper()
                Case "OR"
                    If left Is Nothing Then
                        left = Function(model) False
                    End If
                    Return ExpressionExtension(Of FeeAndReceptionReportIntermediateItem).OrElse(left, right)
                Case DEFAULT_SEARCH_OPERATOR
                    If left Is Nothing Then
                        left = Function(model) True
                    End If
                    Return ExpressionExtension(Of FeeAndReceptionReportIntermediateItem).AndAlso(left, right)
                Case Else
                    Throw New InvalidOperationException()
            End Select
        End Function

#End Region

    End Class
End Namespace
