Namespace BrateNo.Common.Entities
''' <summary>
''' A workflow step done for a workflow task (WorkflowTaskSteps).
''' </summary>
Public Class WorkflowTaskStepEntity
    Public Property Id As Integer
    Public Property WorkflowTaskId As Integer
    Public Property WorkflowStepId As Integer
End Class
End Namespace
