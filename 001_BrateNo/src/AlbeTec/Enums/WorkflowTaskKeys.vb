' Task keys run 1 to 8 in order, with Custom set apart at 99.
Namespace AlbeTec.Enums
Public Enum WorkflowTaskKeys
	Created = 1
	Scanned 
	Indexed
	Validated
	Returned
	Exported
	AutoIndexed
    EaIntegration
	Custom = 99
End Enum
End Namespace
