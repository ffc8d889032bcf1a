' Holds a document number and id with the page numbers added to it.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class AddedDocumentListing
    Public Property DocumentNumber As String
    Public Property DocumentId As Integer
    Public Property Pages As New List(Of Integer)
End Class
End Namespace
