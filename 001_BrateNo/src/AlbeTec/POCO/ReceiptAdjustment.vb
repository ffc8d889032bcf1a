' One receipt adjustment; the nullable date, receipt id and user id can stay Nothing when no value
' is known.
Namespace BrateNo.Common.POCO

Public Class ReceiptAdjustment

    Public Property AdjustmentTypeId() As Integer
    ''' <summary>
    ''' Decimal keeps currency amounts exact in base ten.
    ''' </summary>
    Public Property Amount() As Decimal
    Public Property CashDrawerId() As Integer
    Public Property PaymentTypeId() As Integer
    Public Property ReceiptDate() As Date?
    Public Property ReceiptId() As Integer?
    Public Property ReceiptMemo() As String
    Public Property ReceiptNumber() As String
    Public Property ReceiptTime() As String
    Public Property ReferenceNumber() As String
    Public Property UserId() As Integer?

End Class

End Namespace
