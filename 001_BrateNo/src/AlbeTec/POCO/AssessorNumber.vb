' Carries an assessor's number string for one document, along with an integer sort key.
Namespace AlbeTec.POCO
Partial Public Class AssessorNumber
    Public Property AssessorId As Integer
    Public Property DocumentId As Integer
    Public Property [Number] As String
    Public Property Sort As Integer
End Class
End Namespace
