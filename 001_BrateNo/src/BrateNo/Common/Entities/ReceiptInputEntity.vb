' Holds one text value keyed by nullable receipt-item and fee-input ids.
Namespace BrateNo.Common.Entities
Public Class ReceiptInputEntity

    Public Property ReceiptInputID As Integer
    Public Property ReceiptItemID As Integer?
    Public Property FeeInputID As Integer?
    Public Property Value As String

End Class
End Namespace
