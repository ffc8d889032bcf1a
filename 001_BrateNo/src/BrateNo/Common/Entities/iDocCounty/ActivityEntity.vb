Namespace BrateNo.Common.Entities.iDocCounty
''' <summary>
''' One thing a public-site user did in a session (Activities), e.g. printing a document.
''' </summary>
Public Class ActivityEntity
    Public Property ActivityId As Integer
    Public Property SessionId As Integer
    Public Property Type As Integer
    Public Property PrintedOn As Date?
    Public Property DocNumber As String
End Class

''' <summary>
''' A page or detail of one activity (ActivityDetails).
''' </summary>
Public Class ActivityDetailEntity
    Public Property ActivityDetailId As Integer
    Public Property ActivityId As Integer
    Public Property PageNumber As Integer?
    Public Property PrintType As Integer
    Public Property Details As String
End Class

''' <summary>
''' A public-site user's session (UserSessions): from where and when it started and ended.
''' </summary>
Public Class UserSessionEntity
    Public Property SessionId As Integer
    Public Property UserId As Integer
    Public Property IpAddress As String
    Public Property Started As Date?
    Public Property Ended As Date?
End Class
End Namespace
