' Names submission request kinds, numbered 1 to 5 in declaration order.
Namespace AlbeTec.Enums
    Public Enum ERecordingSubmissionTypes
        RecordNew = 1
        GetDocumentTypes
        RetrieveRecorded
        RetrieveRejected
        GetStatus
    End Enum
End Namespace
