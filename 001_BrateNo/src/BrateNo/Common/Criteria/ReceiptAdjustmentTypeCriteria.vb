' Initial entry flag and its text, plus search text, for receipt adjustment type lookups.
Namespace BrateNo.Common.Criteria
    Public Class ReceiptAdjustmentTypeCriteria

#Region "Properties"
        Public Property IncludeInitialEntry As Boolean
        Public Property InitialEntryText As String
        Public Property SearchText As String
#End Region

    End Class
End Namespace
