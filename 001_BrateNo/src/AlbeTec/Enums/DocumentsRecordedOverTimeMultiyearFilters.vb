' Offers multi-year look-back ranges with display labels; numbering starts at 1, so zero matches
' no member.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum DocumentsRecordedOverTimeMultiYearFilters
        <Description("Last 2 years")> LastTwo = 1
        <Description("Last 5 years")> LastFive = 2
        <Description("Last 10 years")> LastTen = 3
    End Enum

End Namespace
