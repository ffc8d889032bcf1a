' Export filters where Archive, not None, is 0 and hence the default.
Namespace AlbeTec.Enums
Public Enum iDocExportFilterOptions
	Archive
	Validated
	None
End Enum
End Namespace
