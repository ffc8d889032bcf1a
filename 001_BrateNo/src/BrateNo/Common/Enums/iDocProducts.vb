' Lists products, and IDocMaster and ElectronicCertifiedCopies take the implicit values 7 and 8.
Namespace BrateNo.Common.Enums
Public Enum iDocProducts
    IDM = 1
    StandardAPI = 2
    GISAPI = 3
    DocumentAlerts = 4
    ECertifiedCopies = 5
    BasicSearch = 6
    IDocMaster
    ElectronicCertifiedCopies
End Enum
End Namespace
