' Property container granting a user rights for a county; the county and the admin flag are
' nullable.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class UserRightEntity
    Public Property Id As Integer
    Public Property UserId As Integer
    Public Property CountyId As System.Nullable(Of Integer)
    Public Property Admin As System.Nullable(Of Boolean)
End Class
End Namespace
