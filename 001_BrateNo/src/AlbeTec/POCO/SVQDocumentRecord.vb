' Carries a document number string and the ID of its parent document.
Namespace AlbeTec.POCO
Public Class SVQDocumentRecord
    Public Property SVQDocumentNumber() As String
    Public Property ParentDocumentID() As Integer
End Class
End Namespace
