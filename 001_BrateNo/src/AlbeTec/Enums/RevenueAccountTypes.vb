Namespace AlbeTec.Enums
''' <summary>
''' Types of revenue accounts.
''' </summary>
''' <remarks></remarks>
Public Enum RevenueAccountTypes
	''' <summary>
	''' None is 0 and is the default. Revenue is 1 and Receivable is 2.
	''' </summary>
	None
	Revenue
	Receivable
End Enum
End Namespace
