' Plain data object pairing a numeric class id with its name.
Namespace BrateNo.Common.Entities
Public Class ClassEntity
    Public Property ClassId As Integer
    Public Property ClassName As String
End Class
End Namespace
