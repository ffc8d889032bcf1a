' String keys for uppercase options, split between entry forms and maintenance screens; every
' value starts with "uppercase_".
Namespace AlbeTec.Keys
Public Module CaptializationOptionKeys
	Public Const UppercaseDocumentsForm As String = "uppercase_documents"
	Public Const UppercaseReceiptsForm As String = "uppercase_receipts"
	''' <summary>
	''' The suffix here is the short "ml", so match the exact string rather than building it from
	''' the constant name.
	''' </summary>
	Public Const UppercaseMarriageLicenseForm As String = "uppercase_ml"
	Public Const UppercaseTitlesForm As String = "uppercase_titles"
	Public Const UppercaseTorrensForm As String = "uppercase_torrens"
	Public Const UppercaseERecordingForms As String = "uppercase_erec"

	''' <summary>
	''' The maintenance keys use single-word suffixes, as in "uppercase_citysubdivision", so compare
	''' them exactly.
	''' </summary>
	Public Const UppercaseInstrumentTypesManagement As String = "uppercase_instrumenttype"
	Public Const UppercaseCustomerManagement As String = "uppercase_customers"
	Public Const UppercaseCitySubdivisionMaintenance As String = "uppercase_citysubdivision"
	Public Const UppercasePartyLookupMaintenance As String = "uppercase_partylookup"
End Module
End Namespace
