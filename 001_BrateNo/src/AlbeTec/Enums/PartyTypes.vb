Namespace AlbeTec.Enums
''' <summary>
''' Types of parties.
''' </summary>
''' <remarks></remarks>
Public Enum PartyTypes
	''' <summary>
	''' The values start at 1, so a default PartyTypes value of 0 is neither party.
	''' </summary>
	Grantor = 1
	Grantee = 2
End Enum
End Namespace
