' Flat record linking one image page to its document, department and stored file name and relative
' path.
Namespace BrateNo.Common.POCO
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
