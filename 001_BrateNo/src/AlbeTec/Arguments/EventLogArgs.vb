' Holds one event-log entry about an item, whose kind comes from the imported EventItemTypes enum.
Imports AlbeTec.Enums

Namespace AlbeTec.Arguments
Public Class EventLogArgs

#Region "Properties"
    Public Property Details As String
    ''' <summary>
    ''' The two dates, UserId and WorkflowTaskId are nullable and may stay Nothing.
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
#End Region

End Class
End Namespace
