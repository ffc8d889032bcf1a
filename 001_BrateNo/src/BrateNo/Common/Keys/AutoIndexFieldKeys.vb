' Lists short lowercase keys for auto-index fields. The document-level keys come first, such as
' docdate, grantors and returnto, and the legal-description keys follow, all starting with legal.
' Consideration's text is shortened to consider.
Namespace BrateNo.Common.Keys
Public Module AutoIndexFieldKeys
    Public Const DocumentDate = "docdate"
    Public Const Grantors = "grantors"
    Public Const Grantees = "grantees"
    Public Const Consideration = "consider"
    Public Const ReturnTo = "returnto"
    Public Const RelatedDocs = "related"
    Public Const Legal = "legal"
    ''' <summary>
    ''' The texts assessor and legalnotes equal the iDocFields member names, so
    ''' iDocFields.assessor.ToString() gives this key's text.
    ''' </summary>
    Public Const AssessorNumber = "assessor"
    Public Const LegalNotes = "legalnotes"
    Public Const LegalRange = "legalrange"
    Public Const LegalCity = "legalcity"
    Public Const LegalLegal = "legallegal"
    Public Const LegalSection = "legalsection"
    Public Const LegalBlock = "legalblock"
    Public Const LegalTownship = "legaltownship"
    Public Const LegalLot = "legallot"
    Public Const LegalSubdivision = "legalsubdivision"
End Module
End Namespace
