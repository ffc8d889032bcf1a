' Holds display settings; the nullable IncludeDummyFirstItem stays Nothing unless set.
Namespace AlbeTec.Criteria
Public Class TorrensCertificateLookupItemCriteria

    Public Property FirstItemText As String
    Public Property IncludeDummyFirstItem As Boolean?

End Class
End Namespace
