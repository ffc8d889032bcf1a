' Supplies fixed connection values for the service. The port is always "8750", and the address is
' looked up again on every read. The setters do nothing, so assigned values are discarded.
Namespace BrateNo
Friend Class ClientServiceValues
    Implements Utilities.Contracts.IServiceValues

    Public Property DefaultPort As String Implements Utilities.Contracts.IServiceValues.DefaultPort
        Get
            Return "8750"
        End Get
        Set(value As String)

        End Set
    End Property
    Public Property ServiceAddressValue As String Implements Utilities.Contracts.IServiceValues.ServiceAddressValue

        Get
            ' Resolves this machine's own name to an IPv4 address.
            Return Utilities.Networking.IPNetworking.GetIPV4Address(System.Environment.MachineName)
        End Get
        Set(value As String)

        End Set
    End Property

    Public Property ServicePortValue As String Implements Utilities.Contracts.IServiceValues.ServicePortValue
        Get
            ' Keeps the service port equal to DefaultPort.
            Return DefaultPort
        End Get
        Set(value As String)

        End Set
    End Property
End Class
End Namespace
