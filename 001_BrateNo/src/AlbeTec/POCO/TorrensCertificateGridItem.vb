' Declares an empty class that holds no properties or behavior.
Namespace AlbeTec.POCO
Public Class TorrensCertificateGridItem

End Class
End Namespace
