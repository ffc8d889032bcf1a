' Supplies fixed service settings through the IServiceValues contract. Both port properties return
' the literal "8750", and the address is computed from this machine's name on every read. The
' setters accept values but discard them, so assignments have no effect.
Imports Utilities.Networking.IPNetworking

Namespace BrateNo
Class ClientServiceValues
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
            Return GetIPV4Address(System.Environment.MachineName)
        End Get
        Set(value As String)
        End Set
    End Property

    ''' <summary>
    ''' Repeats DefaultPort's literal rather than reading DefaultPort, so changing one of them
    ''' leaves the other unchanged.
    ''' </summary>
    Public Property ServicePortValue As String Implements Utilities.Contracts.IServiceValues.ServicePortValue
        Get
            Return "8750"
        End Get
        Set(value As String)
        End Set
    End Property
End Class
End Namespace
