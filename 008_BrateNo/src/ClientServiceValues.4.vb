' Supplies fixed connection values for the service contract. Both port properties return the
' hard-coded string 8750, and the address is looked up as this machine's IPv4 address.
Namespace BrateNo
Friend Class ClientServiceValues

    Implements Utilities.Contracts.IServiceValues

    ''' <summary>
    ''' The private setter has an empty body, so any assignment inside the class is discarded and
    ''' reads still return 8750.
    ''' </summary>
    Public Property DefaultPort As String Implements Utilities.Contracts.IServiceValues.DefaultPort
        Get
            Return "8750"
        End Get
        Private Set(value As String)

        End Set
    End Property

    Public Property ServiceAddressValue As String Implements Utilities.Contracts.IServiceValues.ServiceAddressValue
        Get
            ' Resolved from Environment.MachineName on every read, so the value follows the
            ' current host and is not cached.
            Return Utilities.Networking.IPNetworking.GetIPV4Address(Environment.MachineName)
        End Get
        Private Set(value As String)

        End Set
    End Property

    Public Property ServicePortValue As String Implements Utilities.Contracts.IServiceValues.ServicePortValue
        Get
            Return "8750"
        End Get
        Private Set(value As String)

        End Set
    End Property
End Class

End Namespace
