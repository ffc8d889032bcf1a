' Grids that can be exported, numbered 0 to 7. None is 0 and the default.
Namespace BrateNo.Common.Enums

    Public Enum GridExportToExcelTypes
        None
        Receipts
        Titles
        BirthAndDeath
        MarriageLicense
        Torrens
        BusinessRegistrations
        ERequests
    End Enum
End Namespace
