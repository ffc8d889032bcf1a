' Sets the time grain for recorded-document counts, from Year (0) down to Hour (3).
Namespace AlbeTec.Enums

    Public Enum DocumentsRecordedOverTimeBreakdownType
        Year
        Month
        Day
        Hour
    End Enum

End Namespace
