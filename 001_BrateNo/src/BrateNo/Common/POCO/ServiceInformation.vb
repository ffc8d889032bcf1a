' Holds a service's display name, service name and status, all kept as strings.
Namespace BrateNo.Common.POCO
    Public Class ServiceInformation
        Public Property DisplayName As String
        Public Property ServiceName As String
        Public Property ServiceStatus As String
    End Class
End Namespace
