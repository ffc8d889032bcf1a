' Stores one task's value for one option as text, keyed by task and option IDs.
Namespace BrateNo.Common.Entities
Public Class WorkflowTaskOptionValueEntity
    Public Property ID As Integer
    Public Property WorkflowTaskId As Integer
    Public Property WorkflowTaskOptionId As Integer
    Public Property OptionValue As String
End Class
End Namespace
