' Holds one adjustment line of a report: receipt, cash drawer, payment type, user and memo, with
' positive and negative amounts kept in their own fields beside the total.
Namespace BrateNo.Common.Reports.POCO
Public Class AdjustmentReportItem

    Public Property AdjustmentType As String
    Public Property CashDrawer As String
    Public Property IsReceiptVoided As Boolean
    Public Property Memo As String
    Public Property NegativeAmount As Decimal
    Public Property PaymentType As String
    Public Property PositiveAmount As Decimal
    Public Property ReceiptDate As Date
    Public Property ReceiptNumber As String
    Public Property TransactionId As String
    Public Property TotalAmount As Decimal
    Public Property User As String

End Class
End Namespace
