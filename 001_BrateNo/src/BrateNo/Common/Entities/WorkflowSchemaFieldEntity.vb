' Ties a field to a workflow schema. Required, ReKey and Warning are nullable, so each can stay
' unset.
Namespace BrateNo.Common.Entities
Public Class WorkflowSchemaFieldEntity
    Public Property SchemaFieldId As Integer
    Public Property SchemaId As Integer?
    Public Property FieldId As Integer?
    Public Property Required As Boolean?
    Public Property ReKey As Boolean?
    Public Property Warning As Boolean?
End Class
End Namespace
