' Holds one account's amount linked to a receipt, with the receipt's type and a sort order, as a
' plain data record with no behavior.
Namespace BrateNo.Common.POCO
    Public Class AccountTransactionSummaryItem

        Public Property AccountID As Integer
        Public Property AccountName As String
        Public Property AccountNumber As String
        Public Property Amount As Decimal
        Public Property ReceiptID As Integer
        Public Property ReceiptType As String
        Public Property SortOrder As Integer

    End Class
End Namespace
