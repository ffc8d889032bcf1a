' One report row of per-department image and document counts; each count is an Integer that
' defaults to 0, and nothing ties ImagesCount to the other three image counts.
Namespace BrateNo.Common.Reports.POCO
    Public Class DocumentAndImagesCountReportItem
        Public Property DeptName As String
        Public Property PrivateImagesCount As Integer
        Public Property PublicImagesCount As Integer
        Public Property ExtraImagesCount As Integer
        Public Property ImagesCount As Integer
        Public Property ImageYear As Integer
        Public Property DocumentsCount As Integer
    End Class
End Namespace
