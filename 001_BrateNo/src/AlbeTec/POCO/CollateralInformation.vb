' Carries collateral details for one document; Year and VIN are stored as unchecked strings.
Namespace AlbeTec.POCO
Partial Public Class CollateralInformation
    Public Property DocumentId As Integer
    Public Property Make As String
    Public Property Notes As String
    Public Property Year As String
    Public Property VIN As String
End Class
End Namespace
