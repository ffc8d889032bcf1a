' Describes a prompt type: its prompt text, title, and dialog form and alert control strings.
Namespace BrateNo.Common.Entities
Public Class AutoIndexPromptTypeEntity
    Public Property PromptTypeID As Integer
    Public Property Prompt As String
    Public Property DialogForm As String
    Public Property Title As String
    Public Property AlertControl As String
End Class
End Namespace
