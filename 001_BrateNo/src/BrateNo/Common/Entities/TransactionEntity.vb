' Carries one money transaction with optional links by ID to receipts, accounts, documents, fees
' and other transactions.
Namespace BrateNo.Common.Entities
Public Class TransactionEntity
    Public Property AffectsCash As Boolean
    Public Property TransactionId As Integer
    Public Property ReceiptId As Integer?
    Public Property ReceiptItemId As Integer?
    Public Property AccountId As Integer?
    Public Property DocumentId As Integer?
    Public Property FeeItemId As Integer?
    Public Property RefTransId As Integer?
    Public Property POAReceiptId As Integer?
    ''' <summary>
    ''' Amount is nullable, so an unset amount stays distinct from zero.
    ''' </summary>
    Public Property Amount As Decimal?
    Public Property PaymentReference As String
    Public Property PaymentType As String
    Public Property [Private] As Boolean = False
    Public Property TransactionType As String
    ''' <summary>
    ''' Void starts as False but, being nullable, can still be set to Nothing, unlike Private.
    ''' </summary>
    Public Property [Void] As Boolean? = False
    Public Property ReceiptVoid As Boolean?
    Public Property CreatedDateStamp As DateTime?
End Class
End Namespace
