' Two dashboard names stored as title-case strings containing spaces.
Namespace AlbeTec.Keys
Public Module DashboardKeys
	Public Const CountyDashboard As String = "County Dashboard"
	Public Const PublicDashboard As String = "Public Dashboard"
End Module
End Namespace
