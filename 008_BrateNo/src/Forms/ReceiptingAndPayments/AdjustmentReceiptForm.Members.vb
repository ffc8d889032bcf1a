Namespace BrateNo.Forms.ReceiptingAndPayments
Partial Public Class AdjustmentReceiptForm

    ''' <summary>
    ''' Voids the adjustment with all its transactions, for the reason the user gives; without a
    ''' reason nothing is voided.
    ''' </summary>
    Private Function _DoVoid() As Boolean
        Dim voidReason As String = InputBox("Reason for voiding this adjustment:", "Void Adjustment").Trim()
        If voidReason = "" Then Return False

        Dim service = New Services.ReceiptService(SqlConnectionString)
        Dim transactionIds = service.GetReceiptTransactionsInfo(Me.ReceiptId.Value).Select(Function(t) t.TransactionId).ToList()
        _VoidAdjustment(voidReason, transactionIds)
        Return True
    End Function

End Class
End Namespace
