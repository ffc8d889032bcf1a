' Carries one rejection reason, optional sort order and checked state for a checklist.
Namespace BrateNo.Common.POCO
Public Class ERejectionReasonForChecklist
    Public Property ERejectionReasonId As Integer
    Public Property Reason As String
    Public Property SortOrder As Integer?
    Public Property IsChecked As Boolean
End Class
End Namespace
