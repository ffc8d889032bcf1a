' Pairs a string with a boolean flag in one object.
Namespace BrateNo.Common.POCO
Public Class StringBooleanContainer

    Public Property StringValue As String
    Public Property BooleanValue As Boolean

End Class
End Namespace
