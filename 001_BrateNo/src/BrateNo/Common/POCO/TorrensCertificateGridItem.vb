' Declares an empty class with no members in this namespace.
Namespace BrateNo.Common.POCO
Public Class TorrensCertificateGridItem

End Class
End Namespace
