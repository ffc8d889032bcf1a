' Classifies event entries by item kind; None is 1, so a zero value names no member.
Namespace AlbeTec.Enums

    Public Enum EventItemTypes
        None = 1
        Document
        Receipt
        ErrorEvent
        MarriageLicense
        TorrensCertificates
        ERecording
        Title
    End Enum

End Namespace
