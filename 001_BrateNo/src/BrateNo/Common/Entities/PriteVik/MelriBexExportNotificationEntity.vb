' Records one export notification to a recipient: record count, message, start and end times, and
' a success flag.
Namespace BrateNo.Common.Entities.PriteVik
Public Class MelriBexExportNotificationEntity
    Public Property Id As Long
    Public Property CustomerId As Integer
    Public Property Recipient As String
    Public Property RecordCount As Integer
    Public Property Message As String
    Public Property StartDateTime As DateTime
    Public Property EndDateTime As DateTime?
    Public Property Success As Boolean
    ''' <summary>
    ''' Nullable Boolean, so Nothing is a third state besides True and False.
    ''' </summary>
    Public Property RanFromScheduler As Boolean?
End Class
End Namespace
