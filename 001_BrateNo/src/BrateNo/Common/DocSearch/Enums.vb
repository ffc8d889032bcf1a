' Enumerates party roles, with Both set to zero, and searchable document fields.
Namespace BrateNo.Common.DocSearch
	Public Enum PartyType
		Grantor = 1
		Grantee = 2
		Both = 0
	End Enum

	Public Enum SearchObject
		Custom1
		Custom2
		Custom3
		SubdivisionText
		AssessorNumber
		LegalNotes
		DocNotes
		Survey
		VIN
	End Enum
End Namespace
