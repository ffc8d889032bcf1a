' Pairs a document's id with the username that indexed it.
Namespace AlbeTec.POCO
Public Class DocumentIndexedBy
    Public Property DocumentId As Integer
    Public Property IndexedByUsername As String
End Class
End Namespace
