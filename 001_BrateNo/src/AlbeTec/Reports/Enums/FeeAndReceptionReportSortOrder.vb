' Enumerates three sort choices; being unnumbered, they take the values 0, 1 and 2.
Namespace AlbeTec.Reports.Enums
Public Enum FeeAndReceptionReportSortOrder
    DocumentNumber
    RecordDateTime
    BookAndPage
End Enum
End Namespace
