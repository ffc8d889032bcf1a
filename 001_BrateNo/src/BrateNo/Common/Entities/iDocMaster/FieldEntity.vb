' Plain data record pairing an integer id with a name and a key string.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class FieldEntity
    Public Property Id As Integer
    Public Property Name As String
    Public Property InternalKey As String
End Class
End Namespace
