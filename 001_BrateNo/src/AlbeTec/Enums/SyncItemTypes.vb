' Synced item kinds numbered 1 to 4, so the default 0 matches none.
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum SyncItemTypes
    <Description("Document")> Document = 1
    <Description("Image")> Image
    <Description("Historical Index Listing")> HistoricalIndexListing
    <Description("Historical Index Image")> HistoricalIndexmage
End Enum
End Namespace
