' Records one fee line's name and amount; ReceiptItemId may be Nothing.
Namespace BrateNo.Common.POCO
    Public Class ReceiptFeeItemBreakdown
        Public Property Amount As Decimal
        Public Property FeeItemName As String
        Public Property ReceiptItemId As Integer?
    End Class
End Namespace
