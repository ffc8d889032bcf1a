' Holds the filters chosen for a grantor/grantee index report and turns them into two outputs: a
' readable summary from ToString and a LINQ predicate over
' GrantorAndGranteeIndexReportIntermediateItem from ToExpression. ToExpression builds one lambda
' for each filter that is set and folds them into a single predicate through _AppendExpression.
' Each lambda is joined with the AND operator, so a row must pass every active filter. When no
' filter is set, ToExpression returns Nothing, and callers must allow for that.
Imports System.Linq.Expressions
Imports AlbeTec.Core
Imports BrateNo.Common.Core.Extensions
Imports AlbeTec.Reports.POCO
Imports System.Text

Namespace AlbeTec.Reports.Criteria
    Public Class IndexReportCriteria
        Inherits CriteriaBase

        ''' <summary>
        ''' Every condition in ToExpression is joined with this value, and it is also the Case label
        ''' in _AppendExpression, so changing its text changes which branch matches.
        ''' </summary>
        Private Const DEFAULT_SEARCH_OPERATOR As String = "AND"

        ''' <summary>
        ''' The filter lists start as empty lists because ToString and ToExpression call Any() and
        ''' Count on them directly; setting one to Nothing would make those calls throw.
        ''' </summary>
        <Core.Attributes.SearchCriteria()>
        Public Property BookTypeFilters As New List(Of NameValuePairInteger)

        <Core.Attributes.SearchCriteria()>
        Public Property DepartmentFilters As New List(Of NameValuePairInteger)

        <Core.Attributes.SearchCriteria()>
        Public Property DocumentClassFilters As New List(Of NameValuePairInteger)

        ''' <summary>
        ''' The number range is applied only when both DocumentNumberStart and DocumentNumberEnd are
        ''' non-blank; a single bound is ignored by both ToString and ToExpression.
        ''' </summary>
        <Core.Attributes.SearchCriteria()>
        Public Property DocumentNumberStart As String

        <Core.Attributes.SearchCriteria()>
        Public Property DocumentNumberEnd As String

        <Core.Attributes.SearchCriteria()>
        Public Property EndDate As Date?

        <Core.Attributes.SearchCriteria()>
        Public Property ExcludeDocumentsWithLegals As Boolean

        <Core.Attributes.SearchCriteria()>
        Public Property InstrumentGroupFilters As New List(Of NameValuePairInteger)

        <Core.Attributes.SearchCriteria()>
        Public Property StartDate As Date?

        <Core.Attributes.SearchCriteria()>
        Public Property UserIdFilter As NameValuePairInteger

        Public Property GranteeReport As Boolean

        Public Property GrantorReport As Boolean

        Public Property OrderByParty As Boolean

        Public Property OrderByPartyFirstLetterThenDocNumber As Boolean

        Public Property ReceptionReport As Boolean

        ''' <summary>
        ''' Builds the summary in a fixed order (dates, numbers, classes, books, instrument groups,
        ''' department, user, legals, sort) and separates sections with "; ". The date text appears
        ''' when either bound is set, so a start date alone gives "By Date: &lt;start&gt; - " even
        ''' though ToExpression needs both dates.
        ''' </summary>
        Public Overloads Overrides Function ToString() As String
            Dim sb As New StringBuilder

            If StartDate.HasValue OrElse EndDate.HasValue Then
                sb.Append($"By Date: {StartDate?.ToShortDateString()} - {EndDate?.ToShortDateString()}")
            End If

            If Not String.IsNullOrWhiteSpace(DocumentNumberStart) AndAlso Not String.IsNullOrWhiteSpace(DocumentNumberEnd) Then
                If sb.Length > 0 Then sb.Append("; ")
                sb.Append($"By Number: {DocumentNumberStart} - {DocumentNumberEnd}")
            End If

            If DocumentClassFilters.Any() Then
                sb.Append("; Classes: ")
                Dim s As String = String.Empty
                For Each filterItem In DocumentClassFilters
                    s &= $"{filterItem.Name},"
                Next
                ' The loop leaves a trailing comma, which is trimmed here; names "Deed" and "Lien"
                ' give "; Classes: Deed,Lien".
                sb.Append(s.TrimEnd(CChar(",")))
            End If

            If BookTypeFilters.Any() Then
                sb.Append("; Books: ")
                Dim s As String = String.Empty
                For Each filterItem In BookTypeFilters
                    s &= $"{filterItem.Name},"
                Next
                sb.Append(s.TrimEnd(CChar(",")))
            End If

            If InstrumentGroupFilters.Any() Then
                sb.Append("; Instrument groups: ")
                Dim s As String = String.Empty
                For Each filterItem In InstrumentGroupFilters
                    s &= $"{filterItem.Name},"
                Next
                sb.Append(s.TrimEnd(CChar(",")))
            End If

            ' A department is named only when exactly one is selected. Two or more departments are
            ' left out of the text, although ToExpression still filters on all of them.
            If DepartmentFilters.Count = 1 Then
                sb.Append($"; Dept: {DepartmentFilters(0).Name}")
            End If

            If UserIdFilter IsNot Nothing Then
                sb.Append($"; User: {UserIdFilter.Name}")
            End If

            If ExcludeDocumentsWithLegals Then
                sb.Append("; Excluding documents with legals")
            End If

            ' OrderByParty takes precedence over OrderByPartyFirstLetterThenDocNumber, and Grantor
            ' wins over Grantee. If neither party flag is set, no sort text is added.
            If OrderByParty Then
                If GrantorReport Then
                    sb.Append("; Sort by Grantor")
                ElseIf GranteeReport Then
                    sb.Append("; Sort by Grantee")
                End If
            Else
                If OrderByPartyFirstLetterThenDocNumber Then
                    If GrantorReport Then
                        sb.Append("; Sort by Grantor (1st Letter)/DocNo")
                    ElseIf GranteeReport Then
                        sb.Append("; Sort by Grantee (1st Letter)/DocNo")
                    End If
                End If
            End If

            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Adds one predicate for each populated filter, in the same order as ToString. The result
        ''' is Nothing when nothing is set; otherwise the first condition is wrapped as True AndAlso
        ''' condition.
        ''' </summary>
        Public Overloads Function ToExpression() As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))
            Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) = Nothing

            If StartDate.HasValue AndAlso EndDate.HasValue Then
                ' The date filter needs both bounds and is inclusive at each end. The lambda reads
                ' StartDate and EndDate through the instance, so it uses their values at the time
                ' the expression is evaluated.
                Dim dateExpr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) =
                    Function(resultItem) resultItem.RecordDate.Value >= StartDate.Value And resultItem.RecordDate.Value <= EndDate.Value
                expr = _AppendExpression(expr, dateExpr, DEFAULT_SEARCH_OPERATOR)
            End If

            If Not String.IsNullOrWhiteSpace(DocumentNumberStart) AndAlso Not String.IsNullOrWhiteSpace(DocumentNumberEnd) Then
                ' These are string comparisons, not numeric ones, so "10" sorts before "9" and a
                ' range "1" to "5" also matches "10".
                Dim numberExpr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) =
                    Function(resultItem) resultItem.DocumentNumber >= DocumentNumberStart And resultItem.DocumentNumber <= DocumentNumberEnd
                expr = _AppendExpression(expr, numberExpr, DEFAULT_SEARCH_OPERATOR)
            End If

            If DocumentClassFilters.Any() Then
                ' The IDs are copied into a local list here, so the predicate keeps this snapshot,
                ' and later edits to DocumentClassFilters do not affect an expression already
                ' built.
                Dim classIds As List(Of Integer) = DocumentClassFilters.Select(Function(item) item.Value).ToList()
                Dim classExpr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) =
                    Function(resultItem) classIds.Contains(resultItem.DocumentClassID.Value)
                expr = _AppendExpression(expr, classExpr, DEFAULT_SEARCH_OPERATOR)
            End If

            If BookTypeFilters.Any() Then
                Dim bookTypeIds As List(Of Integer) = BookTypeFilters.Select(Function(item) item.Value).ToList()
                Dim bookTypeExpr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) =
                    Function(resultItem) bookTypeIds.Contains(resultItem.BookTypeID.Value)
                expr = _AppendExpression(expr, bookTypeExpr, DEFAULT_SEARCH_OPERATOR)
            End If

            If InstrumentGroupFilters.Any() Then
                Dim instrumentGroupIds As List(Of Integer) = InstrumentGroupFilters.Select(Function(item) item.Value).ToList()
                Dim instrumentGroupExpr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) =
                    Function(resultItem) instrumentGroupIds.Contains(resultItem.InstrumentGroupID.Value)
                expr = _AppendExpression(expr, instrumentGroupExpr, DEFAULT_SEARCH_OPERATOR)
            End If

            If DepartmentFilters.Any() Then
                Dim departmentIds As List(Of Integer) = DepartmentFilters.Select(Function(item) item.Value).ToList()
                Dim departmentExpr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) =
                    Function(resultItem) departmentIds.Contains(resultItem.DepartmentID.Value)
                expr = _AppendExpression(expr, departmentExpr, DEFAULT_SEARCH_OPERATOR)
            End If

            If UserIdFilter IsNot Nothing Then
                ' UserIdFilter is read inside the lambda rather than copied, so the user value is
                ' taken when the expression runs.
                Dim userExpr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) =
                    Function(resultItem) resultItem.CreatorID.Value = UserIdFilter.Value
                expr = _AppendExpression(expr, userExpr, DEFAULT_SEARCH_OPERATOR)
            End If

            If ExcludeDocumentsWithLegals Then
                ' Keeps only rows whose HasLegals is False; when the flag is off, rows with and
                ' without legals both pass.
                Dim legalsExpr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)) =
                    Function(resultItem) resultItem.HasLegals = False
                expr = _AppendExpression(expr, legalsExpr, DEFAULT_SEARCH_OPERATOR)
            End If

            Return expr
        End Function

        ''' <summary>
        ''' Combines the accumulated predicate with a new one. A Nothing left side is first replaced
        ''' by the identity value for the operator, so the first condition passes through unchanged.
        ''' </summary>
        Private Overloads Function _AppendExpression([left] As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)),
                                                     [right] As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean)),
                                                     [searhOperator] As String) As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))

            Dim expr As Expression(Of Func(Of GrantorAndGranteeIndexReportIntermediateItem, Boolean))

            ' ToUpper makes the operator match regardless of case, so "and" selects the same
            ' branch as "AND".
            Select Case [searhOperator].ToUpper

                Case "OR"
                    ' False is the identity for OR: False OrElse right gives the same result as
                    ' right alone.
                    If [left] Is Nothing Then [left] = (Function(model) False)
                    expr = ExpressionExtension(Of GrantorAndGranteeIndexReportIntermediateItem).[OrElse]([left], [right])

                Case DEFAULT_SEARCH_OPERATOR
                    ' True is the identity for AND: True AndAlso right gives the same result as
                    ' right alone.
                    If [left] Is Nothing Then [left] = (Function(model) True)
                    expr = ExpressionExtension(Of GrantorAndGranteeIndexReportIntermediateItem).[AndAlso]([left], [right])

                Case Else
                    ' Any operator other than OR or AND throws, so callers must pass one of those
                    ' two.
                    Throw New InvalidOperationException

            End Select

            Return expr
        End Function
    End Class
End Namespace
