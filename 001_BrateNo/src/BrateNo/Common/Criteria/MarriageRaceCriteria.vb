' Holds a nullable race ID and a description; either may be left unset.
Namespace BrateNo.Common.Criteria

    Public Class MarriageRaceCriteria
        Public Property MarriageRaceId As Integer?
        Public Property RaceDescription As String
    End Class

End Namespace
