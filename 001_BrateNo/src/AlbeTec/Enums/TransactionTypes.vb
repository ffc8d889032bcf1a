Namespace AlbeTec.Enums
''' <summary>
''' Transaction types--these are used for WorkStation Cashier transactions.
''' </summary>
''' <remarks></remarks>
Public Enum TransactionTypes
	''' <summary>
	''' Change is 0 and is the default. Refund is 1 and POA is 2.
	''' </summary>
	Change
	Refund
	POA
End Enum
End Namespace
