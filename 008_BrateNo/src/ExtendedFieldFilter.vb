' Pairs an extended field id with a text value to filter on.
Namespace BrateNo
Public Class ExtendedFieldFilter

    Public Property ID As Integer
    Public Property Value As String

End Class
End Namespace
