' eRecording submission operations, numbered implicitly from RecordNew at 1 to GetStatus at 5.
Namespace BrateNo.Common.Enums

    Public Enum ERecordingSubmissionTypes
        RecordNew = 1
        GetDocumentTypes
        RetrieveRecorded
        RetrieveRejected
        GetStatus
    End Enum

End Namespace
