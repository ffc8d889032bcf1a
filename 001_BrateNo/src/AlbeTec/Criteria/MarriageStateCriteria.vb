' Two filter values; a Nothing StateId stays unset rather than zero.
Namespace BrateNo.Common.Criteria
    Public Class MarriageStateCriteria
        Public Property StateId As Integer?
        Public Property StateAbbreviation As String
    End Class
End Namespace
