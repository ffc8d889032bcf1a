' Holds three flags and one text value with no logic; the flags default to False and the text to
' Nothing.
Namespace BrateNo.Common.Criteria

    Public Class PaymentTypeCriteria
        Public Property IncludeOnAccountTypes As Boolean
        Public Property IncludeInitialEntry As Boolean
        Public Property InitialEntryText As String
        Public Property OnlyIncludeFlaggedAsRefund As Boolean
    End Class

End Namespace
