' Plain data holder for one event log record, with no behavior.
Namespace BrateNo.Common.Entities
    Public Class EventLogEntity
        Public Property EntryId As Integer
        Public Property Title As String
        ''' <summary>
        ''' UserId, the date-times and WorkflowTaskId are nullable so they may be absent, while
        ''' ItemType and ItemId default to 0.
        ''' </summary>
        Public Property UserId As Integer?
        Public Property EventDateTime As DateTime?
        Public Property Details As String
        Public Property ItemType As Integer
        Public Property ItemId As Integer
        Public Property Workstation As String
        Public Property DueDateTime As DateTime?
        Public Property WorkflowTaskId As Integer?
        Public Property EntryDateTime As DateTime?
    End Class
End Namespace
