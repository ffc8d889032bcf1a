' Carries a user ID, a task key and a list of IDs; UserId defaults to zero.
Namespace BrateNo.Common.Criteria

    Public Class PendingWorkflowTasksCriteria

        Public Property UserId As Integer
        Public Property TaskKey As Enums.WorkflowTaskKeys
        ''' <summary>
        ''' Created empty, so callers can add to it directly.
        ''' </summary>
        Public Property DocumentIdsToIgnore As New List(Of Integer)

    End Class

End Namespace
