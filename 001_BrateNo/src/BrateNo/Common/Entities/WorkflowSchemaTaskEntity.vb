' Places a task in a workflow schema with a nullable order and a nullable due time in hours.
Namespace BrateNo.Common.Entities
Public Class WorkflowSchemaTaskEntity
    Public Property WorkflowSchemaTaskId As Integer
    Public Property SchemaId As Integer?
    Public Property TaskId As Integer?
    Public Property TaskOrder As Integer?
    Public Property DueInHours As Integer?
End Class
End Namespace
