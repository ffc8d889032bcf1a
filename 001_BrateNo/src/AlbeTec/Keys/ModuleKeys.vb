' Two-letter codes, one for each optional module, such as "TL" for Titles and "WF" for Workflow.
Namespace AlbeTec.Keys
Public Module ModuleKeys
	Public Const AutoTorrensModule As String = "AT"
	Public Const AutoIndexingModule As String = "AI"
	Public Const BatchScanning As String = "BS"
	Public Const BirthDeathModule As String = "BD"
	Public Const BookVaultModule As String = "BV"
	Public Const BusinessRegistrationModule As String = "BR"
	Public Const ConcealedPistolLicenseModule As String = "CP"
	Public Const ERecording As String = "ER"
	''' <summary>
	''' A code is not always the initials of its name; Extended Fields is "XF".
	''' </summary>
	Public Const ExtendedFieldsModule As String = "XF"
	Public Const HistoricalIndexModule As String = "HI"
	Public Const ReceiptingModule As String = "RC"
	Public Const MarriageLicenseModule As String = "ML"
	Public Const TitlesModule As String = "TL"
	Public Const WorkflowModule As String = "WF"
End Module
End Namespace
