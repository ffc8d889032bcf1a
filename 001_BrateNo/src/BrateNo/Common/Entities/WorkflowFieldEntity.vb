' Data-only description of one workflow field, mapping its key to a named control and optional
' parent control.
Namespace BrateNo.Common.Entities
Public Class WorkflowFieldEntity
    Public Property FieldId As Integer
	Public Property FieldName As String
	Public Property FieldKey As String
	Public Property MinAutoIndexConfidence As Integer?
	Public Property ControlName As String
	Public Property IsContainer As Boolean?
	Public Property ParentControl As String
	Public Property AllowUserMaintenance As Boolean?
End Class
End Namespace
