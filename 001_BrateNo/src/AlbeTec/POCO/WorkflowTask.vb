' Describes a workflow task and its type, where Group, TaskKey and TaskIndex are nullable and may
' be absent.
Namespace AlbeTec.POCO
Partial Public Class WorkflowTask

    Property TaskId As Integer
    Property TaskName As String
    Property SortOrder As Integer
    Property [Group] As Integer?
    Property Type As Enums.WorkflowTaskTypes
    Property TaskKey As Enums.WorkflowTaskKeys?
    Property TaskIndex As Integer?
End Class
End Namespace
