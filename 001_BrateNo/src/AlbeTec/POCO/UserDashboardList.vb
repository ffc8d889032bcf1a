' Plain property holder for a dashboard entry with an id, a name and an optional user id.
Namespace BrateNo.Common.POCO
  Public Class UserDashboardList
    Public Property Id As Long

    Public Property Name As String

    ''' <summary>
    ''' Nullable, so an entry may carry no user id.
    ''' </summary>
    Public Property UserId As Integer?
  End Class
End Namespace
