' Data-only lookup row for a rejection reason; SortOrder and Active may each be Nothing.
Namespace BrateNo.Common.Entities
Public Class ERejectionReasonEntity
    Public Property ERejectionReasonId As Integer
    Public Property Reason As String
	Public Property SortOrder As Integer?
	Public Property Active As Boolean?

End Class
End Namespace
