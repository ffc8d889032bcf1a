' Names a source, with an optional default return type ID.
Namespace BrateNo.Common.Entities
Public Class SourceEntity
    Public Property SourceID As Integer
    Public Property SourceName As String
    Public Property DefaultReturnTypeID As Integer?

End Class
End Namespace
