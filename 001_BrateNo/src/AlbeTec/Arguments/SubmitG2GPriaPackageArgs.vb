' Bundles three folder paths with a WCF NetTcpBinding and EndpointAddress, both from
' System.ServiceModel, for reaching a service.
Imports System.ServiceModel

Namespace AlbeTec.Arguments
Public Class SubmitG2GPriaPackageArgs

    Public Property ArchiveFolder As String
    Public Property ResponseFolder As String
    Public Property SubmissionFolder As String
    Public Property Binding As NetTcpBinding
    Public Property EndpointAddress As EndpointAddress

End Class
End Namespace
