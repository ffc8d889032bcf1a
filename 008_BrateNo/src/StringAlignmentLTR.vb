' Left 0, Center 1, Right 2 for left-to-right string alignment.
Namespace BrateNo
Public Enum StringAlignmentLTR
	Left = 0
	Center = 1
	Right = 2
End Enum
End Namespace
