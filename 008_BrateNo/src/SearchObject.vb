Namespace BrateNo
''' <summary>
''' Used to filter the individual collections of search items.
''' </summary>
''' <remarks></remarks>
Public Enum SearchObject
	''' <summary>
	''' Custom1 is 0, so a default value selects Custom1 rather than nothing.
	''' </summary>
	Custom1 = 0
	Custom2 = 1
	Custom3 = 2
	SubdivisionText = 3
	AssessorNumber = 4
	LegalNotes = 5
	DocNotes = 6
	Survey = 7
End Enum
End Namespace
