' Property container for an account: its number, its name and an optional authorization profile.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class AccountEntity
    Public Property Id As Integer
    Public Property Name As String
    Public Property AuthorizeProfileId As System.Nullable(Of Long)
End Class
End Namespace
