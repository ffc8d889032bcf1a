' Data-only record linking a user, a document and a page number, with a timestamp and workstation.
Namespace BrateNo.Common.Entities
Public Class UserPrintEntity
    Public Property UserPrintId As Integer
	Public Property UserId As Integer
	Public Property DocumentId As Integer
	Public Property Page As Integer
	Public Property DateStamp As DateTime
	Public Property WorkStation As String

End Class
End Namespace
