' Holds marriage race lookup values; the nullable id is Nothing when unset.
Namespace AlbeTec.Criteria
    Public Class MarriageRaceCriteria
        Public Property MarriageRaceId As Integer?
        Public Property RaceDescription As String
    End Class

End Namespace
