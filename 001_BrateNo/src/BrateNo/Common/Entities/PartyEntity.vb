' Plain record of a named party tied to a document, with an integer type and sort position.
Namespace BrateNo.Common.Entities
Public Class PartyEntity
    Public Property PartyId As Integer
    Public Property DocumentId As Integer
    Public Property PartyName As String
    Public Property PartyType As Integer
    Public Property SortOrder As Integer
End Class
End Namespace
