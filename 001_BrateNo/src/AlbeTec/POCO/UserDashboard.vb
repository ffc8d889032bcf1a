' Carries a dashboard's ID, name and optional owning user ID.
Namespace AlbeTec.POCO
Partial Public Class UserDashboard

	Public Property Id() As Long

	Public Property Name() As String

	Public Property UserId() As Int32?

End Class
End Namespace
