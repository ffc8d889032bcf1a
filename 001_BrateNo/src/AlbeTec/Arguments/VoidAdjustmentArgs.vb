' Names the receipt and transactions to void, with the reason, user and workstation.
Namespace AlbeTec.Arguments
Public Class VoidAdjustmentArgs
    Public Property ReceiptId As Integer
    Public Property TransactionIds As List(Of Integer)
    Public Property UserId As Integer
    Public Property VoidReason As String
    Public Property Workstation As String
End Class
End Namespace
