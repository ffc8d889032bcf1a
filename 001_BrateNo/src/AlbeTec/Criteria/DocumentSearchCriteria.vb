Imports System.Data.Entity.SqlServer
Imports System.Linq.Expressions
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.Criteria

    ''' <summary>
    ''' Criteria for document search, generic
    ''' </summary>
    ''' <remarks>
    ''' Generic class for document search, it should generate automaticallly a linq based query (as expression) see ToExpression function for its implementation.
    ''' The search supports the search operators AND and OR.
    ''' </remarks>
    Public Class DocumentSearchCriteria(Of T As IDocumentSearchResult)
        Inherits Core.CriteriaBase

        ''' <summary>
        ''' Assessor number
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property AssessorNumber As String

        ''' <summary>
        ''' Creator of the document that should be found
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property CreatorID As Integer?

        ''' <summary>
        ''' List of department ids that should be used as filter
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property DepartmentFilters As List(Of Integer)

        ''' <summary>
        ''' Document ID of the document that should be searched
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property DocumentId As Integer?

        ''' <summary>
        ''' list of document ids that should be used as filter
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property DocumentIdsFilter As List(Of Integer)

        ''' <summary>
        ''' Document Number of the document searched
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property DocumentNumber As String

        ''' <summary>
        ''' Document number range start
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property DocumentNumberRangeStart As String

        ''' <summary>
        ''' Document number range end
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property DocumentNumberRangeEnd As String

        ''' <summary>
        ''' Document file number
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property FileNumber As String

        ''' <summary>
        ''' Instrument code
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property InstrumentCode As String

        ''' <summary>
        ''' Instrument group id
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property InstrumentGroupId As Integer?

        ''' <summary>
        ''' Recorded date starting range, if RecordedDateEndFilter is empty only exact date is searched
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property RecordedDateBeginFilter As Date?

        ''' <summary>
        ''' Recorded date end range
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property RecordedDateEndFilter As Date?

        ''' <summary>
        ''' Filter by the departments of the current user
        ''' </summary>
        Public Property FilterByCurrentUserDepartments As Boolean

        ''' <summary>
        ''' Show non-validated documents
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property ShowNonValidatedDocuments As Boolean?

        ''' <summary>
        ''' Show Restricted documents
        ''' </summary>
        <Core.Attributes.SearchCriteria>
        Public Property ShowRestrictedDocuments As Boolean?

        ''' <summary>
        ''' Operator for searching assessor numbers
        ''' </summary>
        Public Property AssessorNumberSearchOperator As Enums.SearchOperators

        ''' <summary>
        ''' Operator for searching instrument creator id
        ''' </summary>
        Public Property CreatorIdSearchOperator As Enums.SearchOperators

        ''' <summary>
        ''' Operator for searching documnet id
        ''' </summary>
        Public Property DocumentIdSearchOperator As Enums.SearchOperators

        ''' <summary>
        ''' Operator to search document number
        ''' </summary>
        Public Property DocumentNumberSearchOperator As Enums.SearchOperators

        ''' <summary>
        ''' Operator for Filenumber search
        ''' </summary>
        Public Property FileNumberSearchOperator As Enums.SearchOperators

        ''' <summary>
        ''' Operator for instument code search
        ''' </summary>
        Public Property InstrumentCodeSearchOperator As Enums.SearchOperators

        ''' <summary>
        ''' Maximum number of records
        ''' </summary>
        Public Property MaxRecords As Integer

        ''' <summary>
        ''' Operator for Recorded date
        ''' </summary>
        Public Property RecordedDateSearchOperator As Enums.SearchOperators

        ''' <summary>
        ''' Show non-validated images
        ''' </summary>
        Public Property ShowNonValidatedImages As Boolean

        ''' <summary>
        ''' Show private images
        ''' </summary>
        Public Property ShowPrivateImages As Boolean
        ''' <summary>
        ''' make search for long time fromats
        ''' </summary>
        Public Property UseLongTimeFormat As Boolean

        ''' <summary>
        ''' User id who made search
        ''' </summary>
        Public Property UserId As Integer

        ''' <summary>
        ''' Transforms criteria to expression tree
        ''' </summary>
        ''' <returns>Epxression tree</returns>
        Public Function ToExpression() As Expression(Of Func(Of T, Boolean))
            ' Stays Nothing when no filter applies, so callers must handle a null expression.
            Dim result As Expression(Of Func(Of T, Boolean)) = Nothing

            If Not String.IsNullOrWhiteSpace(AssessorNumber) Then
                ' The entered value is lowercased before the match, and this filter is always
                ' joined with AND.
                result = _AppendExpression(result, Function(model) model.AssesorNumbers.Contains(AssessorNumber.ToLower), Enums.SearchOperators.OperatorAnd)
            End If

            ' A null CreatorID makes the lifted comparison Nothing, which If treats as False, so
            ' null, zero and negative ids add no filter.
            If CreatorID > 0 Then
                result = _AppendExpression(result, Function(model) model.CreatorId = CreatorID.Value, CreatorIdSearchOperator)
            End If

            ' Null, zero and negative ids add no filter, as with CreatorID.
            If DocumentId > 0 Then
                result = _AppendExpression(result, Function(model) model.DocumentId = DocumentId.Value, DocumentIdSearchOperator)
            End If

            If Not String.IsNullOrWhiteSpace(DocumentNumber) Then

                result = _AppendExpression(result, Function(model) model.DocumentNumber = DocumentNumber, DocumentNumberSearchOperator)
            End If

            ' Only a start bound is set. The three range checks are mutually exclusive, so at most
            ' one range filter is added.
            If Not String.IsNullOrWhiteSpace(DocumentNumberRangeStart) And String.IsNullOrWhiteSpace(DocumentNumberRangeEnd) Then
                ' A numeric bound also requires the stored number to pass SQL ISNUMERIC, which
                ' drops non-numeric document numbers. The bound itself is still compared as a
                ' string.
                If IsNumeric(DocumentNumberRangeStart) = True Then
                    result = _AppendExpression(result, Function(model) (SqlFunctions.IsNumeric(model.DocumentNumber).Value = 1 And model.DocumentNumber >= DocumentNumberRangeStart), DocumentNumberSearchOperator)
                Else
                    result = _AppendExpression(result, Function(model) model.DocumentNumber >= DocumentNumberRangeStart, DocumentNumberSearchOperator)
                End If
            End If
            ' Only an end bound is set.
            If String.IsNullOrWhiteSpace(DocumentNumberRangeStart) And Not String.IsNullOrWhiteSpace(DocumentNumberRangeEnd) Then
                If IsNumeric(DocumentNumberRangeEnd) = True Then
                    result = _AppendExpression(result, Function(model) (SqlFunctions.IsNumeric(model.DocumentNumber).Value = 1 And model.DocumentNumber <= DocumentNumberRangeEnd), DocumentNumberSearchOperator)

                Else
                    result = _AppendExpression(result, Function(model) model.DocumentNumber <= DocumentNumberRangeEnd, DocumentNumberSearchOperator)

                End If

            End If

            ' Both bounds are set, and both ends of the range are inclusive.
            If Not String.IsNullOrWhiteSpace(DocumentNumberRangeStart) And Not String.IsNullOrWhiteSpace(DocumentNumberRangeEnd) Then
                ' The ISNUMERIC guard is added only when both bounds are numeric. If either is
                ' not, the range is plain string comparison.
                If IsNumeric(DocumentNumberRangeStart) = True AndAlso IsNumeric(DocumentNumberRangeEnd) Then
                    result = _AppendExpression(result, Function(model) (SqlFunctions.IsNumeric(model.DocumentNumber).Value = 1 And model.DocumentNumber >= DocumentNumberRangeStart) AndAlso model.DocumentNumber <= DocumentNumberRangeEnd, DocumentNumberSearchOperator)
                Else
                    result = _AppendExpression(result, Function(model) model.DocumentNumber >= DocumentNumberRangeStart AndAlso model.DocumentNumber <= DocumentNumberRangeEnd, DocumentNumberSearchOperator)
                End If
            End If

            If Not String.IsNullOrWhiteSpace(InstrumentCode) Then
                result = _AppendExpression(result, Function(model) model.InstrumentCode = InstrumentCode, InstrumentCodeSearchOperator)
            End If

            If Not String.IsNullOrWhiteSpace(FileNumber) Then
                result = _AppendExpression(result, Function(model) model.FileNumber = FileNumber, FileNumberSearchOperator)
            End If

            ' Unlike the id checks above, this uses HasValue, so a group id of zero still filters.
            ' It is always joined with AND.
            If InstrumentGroupId.HasValue Then
                result = _AppendExpression(result, Function(model) model.InstrumentGroupIds.Contains(InstrumentGroupId.Value), Enums.SearchOperators.OperatorAnd)
            End If

            ' With only a begin date, the stored date must equal it exactly, time of day included.
            ' Nothing for Date is the default value, so that value adds no filter. With only an
            ' end date, no date filter is added at all.
            If RecordedDateBeginFilter.HasValue AndAlso Not RecordedDateEndFilter.HasValue AndAlso Not RecordedDateBeginFilter.Value = Nothing Then
                result = _AppendExpression(result, Function(model) model.RecordedDate.Value = RecordedDateBeginFilter.Value, RecordedDateSearchOperator)

            End If


            ' This range is inclusive at both ends.
            If RecordedDateBeginFilter.HasValue AndAlso RecordedDateEndFilter.HasValue Then
                result = _AppendExpression(result, Function(model) (model.RecordedDate.Value >= RecordedDateBeginFilter.Value) AndAlso (model.RecordedDate.Value <= RecordedDateEndFilter.Value), RecordedDateSearchOperator)
            End If

            ' Restricted documents are dropped only when the flag is explicitly False. Nothing
            ' leaves them in.
            If ShowRestrictedDocuments.HasValue AndAlso Not ShowRestrictedDocuments.Value Then
                result = _AppendExpression(result, Function(model) model.RestrictedInstrument = False, Enums.SearchOperators.OperatorAnd)
            End If

            ' A null or empty list adds no department restriction.
            If DepartmentFilters IsNot Nothing AndAlso DepartmentFilters.Any() Then
                result = _AppendExpression(result, Function(model) DepartmentFilters.Contains(model.DepartmentId), Enums.SearchOperators.OperatorAnd)
            End If

            ' A null or empty list adds no document id restriction.
            If DocumentIdsFilter IsNot Nothing AndAlso DocumentIdsFilter.Any() Then
                result = _AppendExpression(result, Function(model) DocumentIdsFilter.Contains(model.DocumentId), Enums.SearchOperators.OperatorAnd)
            End If
            ' Non-validated documents are dropped only when the flag is explicitly False.
            ' Documents without a ValidationDate count as non-validated.
            If ShowNonValidatedDocuments.HasValue AndAlso Not ShowNonValidatedDocuments.Value Then

                result = _AppendExpression(result, Function(model) model.ValidationDate.HasValue, Enums.SearchOperators.OperatorAnd)

            End If

            Return result
        End Function


        ''' <summary>
        ''' Filters are folded left to right with no grouping, so the order of the checks in
        ''' ToExpression sets the result. For example, A AND B OR C gives (A AND B) OR C. Any
        ''' operator other than AND or OR throws InvalidOperationException.
        ''' </summary>
        Private Function _AppendExpression(left As Expression(Of Func(Of T, Boolean)), right As Expression(Of Func(Of T, Boolean)), searhOperator As Enums.SearchOperators) As Expression(Of Func(Of T, Boolean))
            Select Case searhOperator
                Case Enums.SearchOperators.OperatorOr
                    ' Seeding OR with False makes "False OrElse right" equal to right, so a first
                    ' OR filter stands alone.
                    If left Is Nothing Then
                        left = Function(model) False
                    End If

                    Return ExpressionExtension(Of T).OrElse(left, right)

                Case Enums.SearchOperators.OperatorAnd
                    ' Seeding AND with True makes "True AndAlso right" equal to right, so a first
                    ' AND filter stands alone.
                    If left Is Nothing Then
                        left = Function(model) True
                    End If

                    Return ExpressionExtension(Of T).AndAlso(left, right)

                Case Else
                    Throw New InvalidOperationException()
            End Select
        End Function

    End Class

End Namespace
