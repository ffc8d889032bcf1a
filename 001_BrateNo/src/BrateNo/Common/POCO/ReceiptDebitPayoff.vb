' Carries one receipt payoff record: several integer IDs, a transaction type and a decimal total.
Namespace BrateNo.Common.POCO
Public Class ReceiptDebitPayoff
    Public Sub New()
        ' Keeps the transaction type from being Nothing on new instances.
        TransactionType = String.Empty
    End Sub
    Public Property EntryID As Integer
    Public Property ReceiptItemID As Integer
    Public Property DocumentID As Integer
    Public Property TransactionType As String
    Public Property Total As Decimal
    Public Property AccountID As Integer
End Class
End Namespace
