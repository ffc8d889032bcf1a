' Data holder for a key identified by a string KeyId, with an optional group id, a name, a
' description and an optional warning flag.
Namespace BrateNo.Common.Entities
Public Class KeyEntity
    Public Property KeyId As String
    Public Property KeyGroupId As Nullable(Of Integer)
    Public Property KeyName As String
    Public Property Description As String
    Public Property Warning As Boolean?
End Class
End Namespace
