' Carries a receipt number and its type, both as strings.
Namespace AlbeTec.POCO
Partial Public Class VoidReceipt
	Public Property ReceiptNumber As String
	Public Property Type As String
End Class
End Namespace
