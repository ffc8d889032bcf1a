' Township and range text filters plus a flag choosing section-township-range ordering.
Namespace BrateNo.Common.Criteria

    Public Class TRSCriteria
        Public Property TownshipFilter As String
        Public Property RangeFilter As String
        Public Property UseSectionTownshipRangeOrder As Boolean
    End Class

End Namespace
