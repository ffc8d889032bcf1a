' Holds one contact type and value for a package, by both key and related object.
Namespace BrateNo.Common.Entities
    Public Class EPackageContactPointEntity
        Public Property EPackageContactPointId As Long
        Public Property EPackageID As Integer
        Public Property ContactType As String
        Public Property ContactValue As String
        Public Property EPackageEntity As EPackageEntity
    End Class
End Namespace
