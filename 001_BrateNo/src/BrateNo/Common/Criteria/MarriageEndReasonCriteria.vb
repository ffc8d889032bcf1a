' Holds an end-reason description and a nullable ID; either may be left unset.
Namespace BrateNo.Common.Criteria

    Public Class MarriageEndReasonCriteria
        Public Property EndReasonDescription As String
        Public Property EndReasonId As Integer?
    End Class

End Namespace
