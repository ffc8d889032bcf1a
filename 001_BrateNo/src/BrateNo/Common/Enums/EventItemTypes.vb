' Event item kinds for logging, numbered from None at 1 up to Other at 19, so zero is not a
' member.
Namespace BrateNo.Common.Enums
    Public Enum EventItemTypes
        'Custom logging items standardized by type
        None = 1
        Document
        Adjustment
        ''' <summary>
        ''' POA and Receipt are set to 3, the value Adjustment already has, and ErrorEvent continues
        ''' from there at 4.
        ''' </summary>
        POA = 3
        Receipt = 3
        ErrorEvent
        MarriageLicense
        TorrensCertificates
        Title
        ERecording
        Utility
        ERequests
        TRS
        Customers
        Instrument
        CustomerDocument
        CashReceipt
        Subdivision
        System
        Item
        Other
    End Enum
End Namespace
