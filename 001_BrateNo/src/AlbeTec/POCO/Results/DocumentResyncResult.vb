' Collects the document and image entities from a resync; both lists start empty.
Imports AlbeTec.Entities

Namespace AlbeTec.POCO.Results
    Public Class DocumentResyncResult
        Public Property Documents As New List(Of DocumentEntity)
        Public Property Images As New List(Of ImageEntity)
    End Class
End Namespace
