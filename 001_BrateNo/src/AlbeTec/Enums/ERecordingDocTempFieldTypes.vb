' Names temporary document field kinds; InternalNotes is the sole member, fixed at 1.
Namespace AlbeTec.Enums

    Public Enum ERecordingDocTempFieldTypes
        InternalNotes = 1
    End Enum

End Namespace
