' Property container for a user, with account link, contact details, credentials and admin flags.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class UserEntity
    Public Property Id As Integer
    Public Property AccountId As Integer
    Public Property FirstName As String
    Public Property LastName As String
    Public Property Email As String
    Public Property Password As String
    Public Property AuthToken As String
    Public Property IsAdmin As Boolean
    ''' <summary>
    ''' Unlike IsAdmin, this flag is nullable and may be unset.
    ''' </summary>
    Public Property SiteAdmin As System.Nullable(Of Boolean)
End Class
End Namespace
