Namespace BrateNo.Common.POCO
''' <summary>
''' The outcome of booking a document when its book type may roll to a new book: the book and
''' page the document takes, and the book type's next book and next available page.
''' </summary>
Public Class AutoRollInfo
    Public Property DocumentBookNumber As String
    Public Property DocumentPageNumber As String
    Public Property BookTypeNextBookNumber As Integer
    Public Property BookTypeNextAvailablePage As Integer
End Class
End Namespace
