Imports Utilities.Networking
Imports System.Environment
Namespace BrateNo
Friend Class ClientServiceValues
    Implements Utilities.Contracts.IServiceValues

#Region "Custom Code"
    Public Property DefaultPort As String Implements Utilities.Contracts.IServiceValues.DefaultPort
        Get
            Return "8750"
        End Get
        Private Set(value As String)
        End Set
    End Property
    Public Property ServiceAddressValue As String Implements Utilities.Contracts.IServiceValues.ServiceAddressValue
        Get
            Return IPNetworking.GetIPV4Address(MachineName)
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
#End Region

End Class
End Namespace
