' Holds two dashboard names, and unlike the other key modules, their texts contain spaces and
' capitals.
Namespace BrateNo.Common.Keys
Public Module DashboardKeys
    Public Const CountyDashboard = "County Dashboard"
    Public Const PublicDashboard = "Public Dashboard"
End Module
End Namespace
