' Holds one rejection reason attached to an e-request document.
Namespace BrateNo.Common.Entities
Public Class ERequestDocumentRejectionReasonsEntity

#Region "Properties"
    Public Property ERequestDocumentRejectionReasonId As Integer
    Public Property ERequestDocumentId As Integer
    Public Property Reason As String

    ''' <summary>
    ''' Object reference kept beside the plain ERequestDocumentId key; it is Nothing until assigned.
    ''' </summary>
    Public Property ERequestDocument As ERequestDocumentEntity

#End Region

End Class
End Namespace
