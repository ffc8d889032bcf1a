' Holds lookup options with no logic; the two Integer? members stay Nothing unless they are
' assigned.
Namespace BrateNo.Common.Criteria

    Public Class HistoricalIndexCriteria

        Public Property HistoricalIndexID As Integer?
        Public Property IncludeRestricted As Boolean
        Public Property IncludeRemoved As Boolean
        ''' <summary>
        ''' False unless a caller sets it.
        ''' </summary>
        Public Property OnlyTopLevelItems As Boolean
        Public Property ParentIdFilter As Integer?

    End Class

End Namespace
