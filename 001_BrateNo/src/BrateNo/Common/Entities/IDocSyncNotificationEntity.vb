' Plain property bag for a sync notification record holding counts, a message, start and end times
' and flags.
Namespace BrateNo.Common.Entities
Public Class IDocSyncNotificationEntity
    Public Property Id As Long
    Public Property CustomerId As Integer
    Public Property Type As String
    Public Property RecordCount As Integer
    Public Property Message As String
    Public Property StartDateTime As Date
    ''' <summary>
    ''' Nullable, unlike StartDateTime, so an end time can be left unset; RanFromScheduler is
    ''' nullable in the same way.
    ''' </summary>
    Public Property EndDateTime As Date?
    Public Property Success As Boolean
    Public Property RanFromScheduler As Boolean?
End Class
End Namespace
