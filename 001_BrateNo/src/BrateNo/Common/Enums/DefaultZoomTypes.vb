Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' Default Zoom Types for Options > Display Option > Default Zoom (Types of Documents)
    ''' </summary>
    Public Enum DefaultZoomTypes
        ''' <summary>
        ''' Document is 0, so an unset zoom type reads as Document.
        ''' </summary>
        Document
        BookVault
        HistoricalIndex
        [Default]
        BirthVault
        HighImage
    End Enum
End Namespace
