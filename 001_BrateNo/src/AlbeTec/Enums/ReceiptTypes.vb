Namespace AlbeTec.Enums
''' <summary>
''' Receipt types.
''' </summary>
''' <remarks></remarks>
Public Enum ReceiptTypes
	''' <summary>
	''' None is 0 and Receipt is explicitly 1. The rest count on from there: POA 2, ROA 3,
	''' Adjustment 4, Suspended 5.
	''' </summary>
	None
	Receipt = 1
	POA
	ROA
	Adjustment
	Suspended
End Enum
End Namespace
