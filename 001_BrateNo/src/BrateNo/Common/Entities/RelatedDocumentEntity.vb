' Links one document to another by id, number, book, page or volume reference, with release flags,
' relation id, ordering and comments.
Namespace BrateNo.Common.Entities
Public Class RelatedDocumentEntity

#Region "Properties"
    Public Property PrimaryId As Integer
    Public Property RelatedDocumentId As Integer
    Public Property DocumentId As Integer
    Public Property RelationId As Integer? = 0
    Public Property RelatedDocumentNumber As String
    Public Property RelatedBook As String = String.Empty
    Public Property RelatedPage As String = String.Empty
    ''' <summary>
    ''' The release flags start False but are nullable, so they can be set to Nothing.
    ''' </summary>
    Public Property PartialRelease As Boolean? = False
    Public Property FullRelease As Boolean? = False
    Public Property Released As Boolean? = False
    Public Property SortOrder As Integer? = 0
    Public Property RelatedVolCert As String
    Public Property Comments As String = String.Empty

#End Region

End Class
End Namespace
