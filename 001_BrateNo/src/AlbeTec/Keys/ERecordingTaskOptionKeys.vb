' A task option key stored as a plain phrase with spaces.
Namespace AlbeTec.Keys
Public Module ERecordingTaskOptionKeys
	Public Const AUTOMATICALLY_DISPLAY_SUBMITTER_NOTES As String = "Automatically Display Submitter Notes"
End Module
End Namespace
