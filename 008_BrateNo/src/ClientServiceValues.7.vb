Imports BrateNo.Utilities.Contracts

Namespace BrateNo
Class ClientServiceValues
#Region "Implements IServiceValues"

    ''' <summary>
    ''' Setter discards assignments; every read returns "8750", the same literal as
    ''' ServicePortValue.
    ''' </summary>
    Property DefaultPort As String Implements IServiceValues.DefaultPort
        Get
            Return "8750"
        End Get
        Set(value As String)        '// Auto implementated property needs to be filled in
        End Set
    End Property

    ''' <summary>
    ''' Address is looked up again on each read, and assignments are ignored.
    ''' </summary>
    Property ServiceAddressValue As String Implements IServiceValues.ServiceAddressValue
        Get
            Return Utilities.Networking.IPNetworking.GetIPV4Address(System.Environment.MachineName)        '// get ip address on machine on company area network
        End Get
        Set(value As String)            '// auto implementation needs to be filled in, however, this property is only a get property
        End Set
    End Property

    ''' <summary>
    ''' Setter discards assignments, so this always reads "8750".
    ''' </summary>
    Property ServicePortValue As String Implements IServiceValues.ServicePortValue
        Get
            Return "8750"
        End Get
        Set(value As String)        '// Auto implementated property needs to be filled in
        End Set
    End Property
#End Region

End Class
End Namespace
