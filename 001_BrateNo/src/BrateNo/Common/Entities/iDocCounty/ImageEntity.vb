' Plain data holder for one image page; DocId, PageNumber and MelriBexImageId may be null, and
' IsPrivate defaults to False.
Namespace BrateNo.Common.Entities.iDocCounty
Public Class ImageEntity

    Public Property ImageId As Integer
    Public Property MelriBexImageId As Integer?
    Public Property DocId As Integer?
    Public Property RelativePath As String
    Public Property Filename As String
    Public Property PageNumber As Integer?
    Public Property IsPrivate As Boolean

End Class
End Namespace
