' Holds one payment on a receipt: its type id and name, amount, reference and refundable flag.
Namespace BrateNo.Common.POCO
Public Class ReceiptPayment
    Public Property PaymentID() As Integer
    Public Property PaymentTypeID() As Integer
    Public Property PaymentType() As String
    Public Property Amount() As Decimal
    Public Property Reference() As String
    Public Property Refundable() As Boolean
End Class
End Namespace
