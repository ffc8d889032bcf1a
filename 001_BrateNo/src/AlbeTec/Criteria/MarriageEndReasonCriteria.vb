' Holds marriage end reason lookup values; the nullable id is Nothing when unset.
Namespace AlbeTec.Criteria
    Public Class MarriageEndReasonCriteria
        Public Property EndReasonDescription As String
        Public Property EndReasonId As Integer?
    End Class
End Namespace
