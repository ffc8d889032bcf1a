' Joins one workflow task ID to one action item ID.
Namespace BrateNo.Common.Entities

Public Class WorkflowTaskActionItemEntity

    Public Property Id As Integer
    Public Property TaskId As Integer
    Public Property ActionItemId As Integer

End Class

End Namespace
