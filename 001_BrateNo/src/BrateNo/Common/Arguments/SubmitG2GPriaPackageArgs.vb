' Holds the archive, response and submission folders, plus the WCF net.tcp binding and endpoint
' address that a package submission uses.
Imports System.ServiceModel

Namespace BrateNo.Common.Arguments
    Public Class SubmitG2GPriaPackageArgs

        Public Property ArchiveFolder As String
        Public Property ResponseFolder As String
        Public Property SubmissionFolder As String

        Public Property Binding As NetTcpBinding
        Public Property EndpointAddress As EndpointAddress
    End Class
End Namespace
