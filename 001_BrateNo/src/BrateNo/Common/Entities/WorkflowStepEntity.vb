' Describes a workflow step. Active and Sort are nullable and may be unset, while IsUserDefined is
' a plain Boolean.
Namespace BrateNo.Common.Entities
Public Class WorkflowStepEntity
    Public Property Id As Integer
    Public Property Name As String
    Public Property Instance As String
    Public Property Description As String
    Public Property Active As Boolean?
    Public Property Sort As Integer?
    Public Property IsUserDefined As Boolean
End Class
End Namespace
