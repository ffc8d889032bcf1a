Namespace BrateNo.Common.POCO
''' <summary>
''' The outcome of booking a document when its book type may roll to a new book: the book and
''' page the document takes, the book type's next book and next available page, whether the
''' book rolled, and how pages are padded.
''' </summary>
Public Class AutoRollInfo
    Public Property DocumentBookNumber As String
    Public Property DocumentPageNumber As String
    Public Property BookTypeNextBookNumber As Integer
    Public Property BookTypeNextAvailablePage As Integer
    Public Property BookNumberRolled As Boolean
    Public Property PadPage As Boolean
    Public Property PagePaddingCharacter As String
    Public Property PagePaddingLength As Integer?
End Class
End Namespace
