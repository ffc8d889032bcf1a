' Workflow query options. DepartmentFilters starts as an empty list through its inline New, and
' UserId is not nullable, so it defaults to zero.
Namespace BrateNo.Common.Criteria
    Public Class WorkflowCriteria

#Region "Properties"

        Public Property DepartmentFilters As New List(Of Integer)
        Public Property WorkflowTaskId As Integer?
        Public Property ValidateOwnWork As Boolean
        Public Property UserId As Integer

#End Region

    End Class
End Namespace
