' Carries one exported image as Base64 text, along with its file and numeric id.
Namespace BrateNo.Common.POCO
Public Class MarriageExportImageInfo
    Public Property ImageAsBase64String As String
    Public Property ImageFileInfo As System.IO.FileInfo
    Public Property ImageId As Integer
End Class
End Namespace
