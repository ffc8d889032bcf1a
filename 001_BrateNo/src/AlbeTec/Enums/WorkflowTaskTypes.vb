' Workflow task types 0 to 2, where None is the default 0.
Namespace AlbeTec.Enums
Public Enum WorkflowTaskTypes
	None
	Documents
	eQueues
End Enum
End Namespace
