' Holds one rejection reason, with an optional sort position and an active flag.
Namespace BrateNo.Common.POCO
Public Class ERejectionReason
    Public Property ERejectionReasonId As Integer
    Public Property Reason As String
    Public Property SortOrder As Integer?
    Public Property Active As Boolean
End Class
End Namespace
