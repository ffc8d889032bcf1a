' Plain data holder for one slideshow image, its caption and document page.
Namespace BrateNo
Public Class SlideshowFrame
    Public Property ImageFilename As String
    Public Property Caption As String
    Public Property DocId As Int32
    Public Property DocumentPage As Int32
End Class
End Namespace
