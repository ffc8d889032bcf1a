' Lists the page numbers added to a new document, identified by its number.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class ImagesAddedToNewDocumentListing
    Public Property DocumentNumber As String
    Public Property PagesAdded As New List(Of Integer)
End Class
End Namespace
