' Shared settings for scheduled document alerts: the hour to run, the last run time and the mail
' server connection details.
Namespace BrateNo.Common.POCO
Public Class DocumentAlertsSharedSettings
    Property Configured As Boolean
    Property HourToRun As DateTime
    Property EmailServer As String
    Property LastRunTime As DateTime = New DateTime(1776, 1, 1, 1, 1, 1) 'random old date to represent the past
    ''' <summary>
    ''' Defaults to QA when no environment is set.
    ''' </summary>
    Property Environment As Enums.iDocEnvironments = Enums.iDocEnvironments.QA

    Property Port As Integer
    Property RequireSSL As Boolean
    Property Username As String
    Property Password As String

End Class
End Namespace
