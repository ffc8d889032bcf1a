' Supplies the client's service address and ports through the IServiceValues contract; the address
' comes from this machine's name, the ports are fixed, and all three setters ignore their value.
Namespace BrateNo
Friend Class ClientServiceValues
    Implements Utilities.Contracts.IServiceValues

    Public Property ServiceAddressValue As String Implements Utilities.Contracts.IServiceValues.ServiceAddressValue
        Get
            ' Looked up again on every read, nothing is cached.
            Return Utilities.Networking.NetworkingUtilities.GetIPV4Address(System.Environment.MachineName)
        End Get
        Set(value As String)

        End Set
    End Property


    Public Property ServicePortValue As String Implements Utilities.Contracts.IServiceValues.ServicePortValue
        Get
            ' Same value as DefaultPort.
            Return "8750"
        End Get
        Set(value As String)

        End Set
    End Property

    Public Property DefaultPort As String Implements Utilities.Contracts.IServiceValues.DefaultPort
        Get
            Return "8750"
        End Get
        Set(value As String)

        End Set
    End Property

End Class
End Namespace
