' Property bag whose nullable Integer fields read Nothing until set, which stays distinct from
' zero; the Booleans default to False.
Namespace BrateNo.Common.Criteria

    Public Class BookVaultCriteria

        Property BookVaultID As Integer?
        Property IncludeInactive As Boolean
        Property IncludeRestricted As Boolean
        Property OnlyTopLevelItems As Boolean
        Property ParentIdFilter As Integer?

    End Class

End Namespace
