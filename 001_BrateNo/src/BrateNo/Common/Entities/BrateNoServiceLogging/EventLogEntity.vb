' Plain data holder for one logged event: its source, user, level, message, and any exception text
' and stack trace, all kept as strings.
Namespace BrateNo.Common.Entities.BrateNoServiceLogging
    Public Class EventLogEntity
        Public Property EventLogId As Integer

        Public Property CountyDatabase As String
        Public Property CountyKey As String

        ''' <summary>
        ''' Nothing here keeps this key in step with EventLevelEntity, so either may be set alone.
        ''' </summary>
        Public Property EventLevelId As Integer

        Public Property EventLevelEntity As EventLevelEntity

        Public Property Exception As String

        Public Property StackTrace As String

        Public Property Service As String

        Public Property Endpoint As String

        Public Property Method As String

        Public Property Message As String

        Public Property UserId As Integer

        Public Property Username As String

        Public Property Datestamp As Date
    End Class
End Namespace
