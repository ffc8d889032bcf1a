Namespace AlbeTec.Enums
''' <summary>
''' Representh how the name should be formatted.
''' </summary>
''' <remarks></remarks>
Public Enum NameFormats
	''' <summary>
	''' This is the only member and its value is 0, so an unset NameFormats holds this format.
	''' </summary>
	LastFirstMiddleSuffix
End Enum
End Namespace
