' Plain data holder pairing a field key with a minimum auto-index confidence value.
Namespace AlbeTec.Reports.POCO
Public Class AutoIndexConfidence

    Public Property FieldKey As String
    Public Property MinAutoIndexConfidence As Integer

End Class
End Namespace
