Namespace AlbeTec.Enums
''' <summary>
''' Record action types.
''' </summary>
''' <remarks></remarks>
Public Enum RecordActionTypes
	''' <summary>
	''' The values are explicit, from 1 to 5, so reordering is harmless. 0 is not an action.
	''' </summary>
	Insert = 1
	Update = 2
	Delete = 3
	Submit = 4
	Print = 5
End Enum
End Namespace
