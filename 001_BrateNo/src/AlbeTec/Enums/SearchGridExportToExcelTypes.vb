' Identifies which search grid is being exported to Excel; None is zero.
Namespace BrateNo.Common.Enums
Public Enum SearchGridExportToExcelTypes
    None = 0
    Receipts
    Titles
    BirthAndDeath
    MarriageLicense
    Torrens
    BusinessRegistrations
End Enum

End Namespace
