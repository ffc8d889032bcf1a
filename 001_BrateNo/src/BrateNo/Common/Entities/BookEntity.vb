' Names a book and links it by an optional BookTypeID to its type.
Namespace BrateNo.Common.Entities
Public Class BookEntity
    Public Property BookID As Integer
    Public Property BookTypeID As Integer?
    Public Property BookName As String
End Class
End Namespace
