Namespace AlbeTec.Enums
''' <summary>
''' Public printing receipting modes.
''' </summary>
''' <remarks></remarks>
Public Enum PublicPrintingReceiptingModes
	''' <summary>
	''' Multiple is 0 and is the default. Single is bracketed because it is a Visual Basic type
	''' keyword.
	''' </summary>
	Multiple
	[Single]
End Enum
End Namespace
