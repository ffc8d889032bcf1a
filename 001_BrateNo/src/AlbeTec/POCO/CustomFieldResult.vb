' Carries one custom field's name and string value for a document.
Namespace AlbeTec.POCO
Partial Public Class CustomFieldResult
    Public Property DocumentId As Integer
    Public Property FieldName As String
    Public Property FieldValue As String
End Class
End Namespace
