' Data-only record tying a file name to a user ID, which may be Nothing.
Namespace BrateNo.Common.Entities
Public Class UserStampEntity
	Public Property Id As Integer
	Public Property UserId As Integer?
	Public Property Filename As String

End Class
End Namespace
