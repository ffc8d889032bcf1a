' Identifies one page image of a recorded document by ID and page number, with the document's
' number, date, department, file name and relative path.
Namespace AlbeTec.POCO
    Public Class PathCorrectionImage
        Public Property DocumentID As Integer
        Public Property DocumentNumber As String
        Public Property RecordDate As Date?
        Public Property DepartmentName As String
        Public Property ImageId As Integer
        Public Property PageNumber As Integer
        Public Property FileName As String
        Public Property RelativePath As String
    End Class
End Namespace
