' Holds payment type list options as plain Boolean flags and text.
Namespace AlbeTec.Criteria
    Public Class PaymentTypeCriteria
        Public Property IncludeOnAccountTypes As Boolean
        Public Property IncludeInitialEntry As Boolean
        Public Property InitialEntryText As String
        Public Property OnlyIncludeFlaggedAsRefund As Boolean
    End Class
End Namespace
