' Holds a single flag that is False unless a caller sets it.
Namespace BrateNo.Common.Criteria

    Public Class ERejectionReasonCriteria

        Public Property IncludeInactive As Boolean

    End Class

End Namespace
