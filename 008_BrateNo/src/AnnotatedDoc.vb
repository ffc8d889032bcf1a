Namespace BrateNo
''' <summary>
''' A document page that got an annotation during the batch's slideshow.
''' </summary>
Public Structure AnnotatedDoc
    Public DocId As Integer
    Public PageNumber As Integer
End Structure
End Namespace
