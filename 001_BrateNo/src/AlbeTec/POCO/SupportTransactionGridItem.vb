' Flat row for a grid of support transactions, combining transaction, receipt, account, fee and
' payment fields.
Namespace AlbeTec.POCO
Partial Public Class SupportTransactionGridItem
    Public Property Row() As Integer
    Public Property TransactionID() As Integer
    ''' <summary>
    ''' Nullable, so a row can have no receipt item.
    ''' </summary>
    Public Property ReceiptItemID As Int32?
    Public Property AccountName As String
    Public Property DocumentNumber As String
    Public Property FeeItemName() As String
    Public Property POAReceiptNumber() As String
    Public Property Amount As Decimal?
    Public Property PaymentReference() As String
    Public Property PaymentType() As String
    Public Property TransactionType() As String
    ''' <summary>
    ''' Void and ReceiptVoid are separate nullable flags, and Nothing differs from False.
    ''' </summary>
    Public Property [Void] As Boolean?
    Public Property ReceiptVoid As Boolean?
    Public Property CreatedDateStamp As Date?
    Public Property AffectsCash As Boolean
    ''' <summary>
    ''' Bracketed because Private is a Visual Basic keyword.
    ''' </summary>
    Public Property [Private] As Boolean
End Class
End Namespace
