Namespace AlbeTec.Enums
''' <summary>
''' Location options for scanning.
''' </summary>
''' <remarks></remarks>
Public Enum ScanLocationEnum
	''' <summary>
	''' InsertBefore is 0 and is the default. Replace is 4.
	''' </summary>
	InsertBefore
	InsertAfter
	InsertFirst
	InsertLast
	Replace
End Enum
End Namespace
