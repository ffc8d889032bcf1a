' Describes one alert email run for a customer key, with sent counts, start and end times, and an
' outcome.
Namespace BrateNo.Common.Entities.PriteVik
Public Class DocumentAlertNotificationEntity
    Public Property DocumentAlertEmailHistoryID As Integer
    Public Property CustomerKey As String
    Public Property NumberOfEmailsSent As Integer
    ''' <summary>
    ''' The explicit = 0 is the same as Integer's own default.
    ''' </summary>
    Public Property NumberOfAlertsSent As Integer = 0
    Public Property StartTime As Date
    ''' <summary>
    ''' Nullable, so the end time can stay Nothing.
    ''' </summary>
    Public Property EndTime As Nullable(Of Date)
    Public Property Success As Boolean
    Public Property Message As String
End Class
End Namespace
