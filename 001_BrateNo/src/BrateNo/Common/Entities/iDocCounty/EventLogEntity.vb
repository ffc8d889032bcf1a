' Plain data holder for one logged event; its date is nullable, and its time is kept separately as
' text.
Namespace BrateNo.Common.Entities.iDocCounty
Public Class EventLogEntity
    Public Property EventId As Integer
    Public Property EventDate As Date?
    Public Property EventTime As String
    Public Property Type As String
    Public Property Description As String
    Public Property Message As String

    Public Property EventUser As String

End Class
End Namespace
