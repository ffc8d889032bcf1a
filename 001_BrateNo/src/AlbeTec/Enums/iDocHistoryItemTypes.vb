' History item kinds: View is 1 and Print 2; 0 matches neither.
Namespace AlbeTec.Enums
Public Enum iDocHistoryItemTypes
	View = 1
	Print
End Enum
End Namespace
