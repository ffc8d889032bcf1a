' Plain data holder for a key; KeyId is text, not numeric.
Namespace BrateNo.Common.Entities.iDocCounty
Public Class KeyEntity

    Public Property KeyId As String

    Public Property KeyName As String

    Public Property Description As String

End Class
End Namespace
