' Plain settings container holding one Boolean flag and two free-text strings.
Namespace AlbeTec.Criteria
Public Class ReceiptAdjustmentTypeCriteria
    Public Property IncludeInitialEntry As Boolean
    Public Property InitialEntryText As String
    Public Property SearchText As String
End Class
End Namespace
