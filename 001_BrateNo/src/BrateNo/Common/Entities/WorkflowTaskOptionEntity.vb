' Names a workflow task option by its integer ID.
Namespace BrateNo.Common.Entities
Public Class WorkflowTaskOptionEntity
    Public Property OptionId As Integer
    Public Property OptionName As String
End Class
End Namespace
