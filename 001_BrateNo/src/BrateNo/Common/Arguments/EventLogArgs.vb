' Carries the values for one logged event about an item as a plain mutable property bag, with
' optional timestamps, user and workflow task.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Arguments
    Public Class EventLogArgs
        Public Property Details As String
        ''' <summary>
        ''' Nullable, so the due time can be left unset.
        ''' </summary>
        Public Property DueDateTime As DateTime?
        Public Property EntryDateTime As DateTime?
        Public Property ItemId As Integer
        Public Property ItemType As EventItemTypes
        Public Property Title As String
        Public Property UserId As Integer?
        Public Property UserName As String
        Public Property WorkflowTaskId As Integer?
        Public Property Workstation As String
    End Class

End Namespace
