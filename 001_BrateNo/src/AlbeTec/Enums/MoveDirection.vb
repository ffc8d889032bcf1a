Namespace AlbeTec.Enums
''' <summary>
''' Move directions.
''' </summary>
''' <remarks></remarks>
Public Enum MoveDirection As Long
	''' <summary>
	''' The enum is backed by Long rather than Integer. Up is 0 and Down is 1.
	''' </summary>
	Up
	Down
End Enum
End Namespace
