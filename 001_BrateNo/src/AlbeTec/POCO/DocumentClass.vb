' Links a document to a class by numeric ID and class name.
Namespace AlbeTec.POCO
Partial Public Class DocumentClass
    Public Property ClassID As Integer
    Public Property ClassName As String
    Public Property DocumentId As Integer
End Class
End Namespace
