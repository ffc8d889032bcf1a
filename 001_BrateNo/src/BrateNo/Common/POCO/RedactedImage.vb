' Holds one image file with its document number and page text; DocumentId may be Nothing.
Namespace BrateNo.Common.POCO
    Public Class RedactedImage
        Public Property ImageFile As String
        Public Property DocumentId As Integer?
        Public Property DocumentNumber As String
        Public Property PageNumber As String
    End Class
End Namespace
