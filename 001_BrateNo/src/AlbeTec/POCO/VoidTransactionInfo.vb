' Carries a transaction's ID, type, payment type and amount for a void.
Namespace AlbeTec.POCO
Partial Public Class VoidTransactionInfo

	Public Amount As Decimal
	Public Property PaymnetType As String
	Public Property TransactionId As Integer
	Public Property TransactionType As String

End Class
End Namespace
