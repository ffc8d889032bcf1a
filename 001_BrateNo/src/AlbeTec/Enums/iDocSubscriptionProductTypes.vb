' Product types with the same values as the history item kinds: View 1, Print 2.
Namespace AlbeTec.Enums
Public Enum iDocSubscriptionProductTypes
	View = 1
	Print
End Enum
End Namespace
