' Names grid export targets by record area; None is 0, and the six areas are 1 to 6.
Namespace AlbeTec.Enums
    Public Enum GridExportToExcelTypes
        None = 0
        Receipts = 1
        Titles = 2
        BirthAndDeath = 3
        MarriageLicense = 4
        Torrens = 5
        BusinessRegistrations = 6
    End Enum
End Namespace
