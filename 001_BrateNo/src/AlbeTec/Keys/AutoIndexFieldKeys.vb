' String keys for auto-indexed fields, all lowercase. The first group names document data and the
' second names the parts of a legal description.
Namespace AlbeTec.Keys
Public Module AutoIndexFieldKeys
	Public Const DocumentDate As String = "docdate"
	Public Const Grantors As String = "grantors"
	Public Const Grantees As String = "grantees"
	Public Const Consideration As String = "consider"
	Public Const ReturnTo As String = "returnto"
	Public Const RelatedDocs As String = "related"
	Public Const Legal As String = "legal"
	Public Const AssessorNumber As String = "assessor"

	'Used for auto-index VBA scripts.
	Public Const LegalNotes As String = "legalnotes"
	Public Const LegalRange As String = "legalrange"
	Public Const LegalCity As String = "legalcity"
	''' <summary>
	''' The "legal" prefix rule gives "legallegal" here, which differs from the plain Legal key
	''' "legal" above.
	''' </summary>
	Public Const LegalLegal As String = "legallegal"
	Public Const LegalSection As String = "legalsection"
	Public Const LegalBlock As String = "legalblock"
	Public Const LegalTownship As String = "legaltownship"
	Public Const LegalLot As String = "legallot"
	Public Const LegalSubdivision As String = "legalsubdivision"
End Module
End Namespace
