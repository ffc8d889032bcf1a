Namespace AlbeTec.Enums
''' <summary>
''' Custom command codes for BrateNoService.
''' </summary>
''' <remarks></remarks>
Public Enum ServiceCustomCommandCodes
	''' <summary>
	''' Windows service custom commands must be between 128 and 255. UpdateService is 129 and
	''' RunService is 130.
	''' </summary>
	UpdateService = 129
	RunService
End Enum
End Namespace
