Namespace AlbeTec.Enums
''' <summary>
''' Search types.
''' </summary>
''' <remarks></remarks>
Public Enum SearchTypes
	''' <summary>
	''' Contains is 0 and is the default, Smart is 3 and ContainsAnyOrder is 6.
	''' </summary>
	Contains
	BeginsWith
	EndsWith
	Smart
	Equals
	ContainsAllFromList
	ContainsAnyOrder
End Enum
End Namespace
