' Holds what a document search sidebar shows: one document's details, plus related-document and
' extended-field lists that start empty rather than Nothing.
Imports BrateNo.Common.DocSearch
Namespace BrateNo.Common.POCO
Public Class DocumentSearchSideBarInformation
    Public Property DocDetails As DocumentSearchSidebarDocumentDetails
    Public Property RelatedDocs As New List(Of RelatedDetails)
    Public Property ExtendedFields As New List(Of ExtendedFieldData)
    Public Sub New()
        RelatedDocs = New List(Of RelatedDetails)
    End Sub
End Class
End Namespace
