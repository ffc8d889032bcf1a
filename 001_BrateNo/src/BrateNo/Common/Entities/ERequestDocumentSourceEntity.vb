' Holds one e-request document source as an id and description.
Namespace BrateNo.Common.Entities
Public Class ERequestDocumentSourceEntity

#Region "Properties"
    Public Property ERequestDocumentSourceId As Integer
    Public Property Description As String

#End Region

End Class
End Namespace
