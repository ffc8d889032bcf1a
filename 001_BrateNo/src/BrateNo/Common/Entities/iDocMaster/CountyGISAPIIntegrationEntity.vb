' Plain data class that pairs a county ID with an IP address and a key name.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class CountyGISAPIIntegrationEntity
    Public Property IntegrationApiid As Decimal
    Public Property CountyId As Integer
    Public Property IpAddress As String
    Public Property KeyName As String
End Class
End Namespace
