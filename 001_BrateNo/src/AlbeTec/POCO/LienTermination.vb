' Pairs a lien ID with a title ID and has no other data or behavior.
Namespace AlbeTec.POCO
Partial Public Class LienTermination
    Public Property LienId As Integer
    Public Property TitleId As Integer
End Class
End Namespace
