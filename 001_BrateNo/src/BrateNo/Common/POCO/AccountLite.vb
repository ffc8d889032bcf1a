Namespace BrateNo.Common.POCO
''' <summary>
''' A revenue account by id and name only.
''' </summary>
Public Class AccountLite
    Public Property AccountId As Integer
    Public Property Name As String
End Class
End Namespace
