' Holds one eRecording task option key whose text is a readable phrase with spaces.
Namespace BrateNo.Common.Keys
Public Module ERecordingTaskOptionKeys
    Public Const AUTOMATICALLY_DISPLAY_SUBMITTER_NOTES = "Automatically Display Submitter Notes"
End Module
End Namespace
