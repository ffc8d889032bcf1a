' Supplies the client's IServiceValues: a fixed port string for both default and service port, and
' an address computed from the machine name. Every setter discards its value, so assignments have
' no effect.
#Region "Imports"

Imports Utilities.Networking
Imports Utilities.Contracts
#End Region

Namespace BrateNo
''' <summary>
''' A class providing the client's BrateNoService Values.
''' </summary>
''' <remarks></remarks>
Friend Class ClientServiceValues
    Implements IServiceValues

#Region "Interface Variables"

    Public Property DefaultPort() As String Implements IServiceValues.DefaultPort
        Get
            Return "8750"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
    Public Property ServiceAddressValue() As String Implements IServiceValues.ServiceAddressValue
        Get
            ' Computed on every read, not cached.
            Return IPNetworking.GetIPV4Address(Environment.MachineName)
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
    Public Property ServicePortValue() As String Implements IServiceValues.ServicePortValue
        Get
            ' Same literal as DefaultPort, so both values give one port.
            Return "8750"
        End Get
        Set(ByVal Value As String)
        End Set
    End Property
#End Region
End Class
End Namespace
