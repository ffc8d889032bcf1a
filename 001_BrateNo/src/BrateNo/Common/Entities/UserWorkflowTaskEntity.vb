' Links one user to one workflow task, with an optional default-view flag.
Namespace BrateNo.Common.Entities
Public Class UserWorkflowTaskEntity
    Public Property UserWorkflowTaskId As Integer
    Public Property UserId As Integer?
    Public Property TaskId As Integer?
    Public Property DefaultView As Boolean?
End Class
End Namespace
