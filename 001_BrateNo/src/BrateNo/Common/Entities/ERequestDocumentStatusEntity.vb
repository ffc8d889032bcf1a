' Pairs a document status id with its name.
Namespace BrateNo.Common.Entities
Public Class ERequestDocumentStatusEntity
    Public Property eRequestDocumentStatusId As Integer
    Public Property Name As String
End Class
End Namespace
