' Implements IServiceValues by computing each value on every read: a fixed port string and the
' local machine's IPv4 address. The private setters store nothing, so callers cannot change these
' values.
Imports System.ServiceModel 
Imports Utilities

Namespace BrateNo
Friend Class ClientServiceValues
  Implements Utilities.Contracts.IServiceValues

 
  Property DefaultPort As String Implements Utilities.Contracts.IServiceValues.DefaultPort
    Get
      Return "8750"
    End Get
    Private Set(value As String)

    End Set
   
  End Property
   
  Property ServiceAddressValue As String Implements Utilities.Contracts.IServiceValues.ServiceAddressValue
    Get
      ' Looked up from the machine name on each read, so the address follows whichever host runs
      ' the code.
      Return Networking.IPNetworking.GetIPV4Address(Environment.MachineName)
    End Get
    Private Set(value As String)

    End Set
  End Property

  Property ServicePortValue As String Implements Utilities.Contracts.IServiceValues.ServicePortValue
    Get
      ' Returns DefaultPort, so both properties report 8750.
      Return DefaultPort
    End Get
    Private Set(value As String)

    End Set
  End Property
 
End Class
End Namespace
