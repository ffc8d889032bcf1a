' Holds task keys to exclude, starting as an empty list, and an optional task type.
Namespace AlbeTec.Criteria
Public Class WorkflowTaskCriteria
    Public Property ExcludedTaskKeys As New List(Of Enums.WorkflowTaskKeys)
    Public Property TypeFilter As Enums.WorkflowTaskTypes?
End Class
End Namespace
