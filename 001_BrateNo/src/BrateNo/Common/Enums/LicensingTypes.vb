' Holds account kinds, where Unspecified implicitly becomes 4, and the PriteVik enum.
Namespace BrateNo.Common.Enums
    Public Enum AccountTypes
        None = 0
        Cash = 1
        Credit = 2
        Debit = 3
        Unspecified
    End Enum

    Public Enum PriteVik
        MelriBexServer = 0
        MelriBex = 1
    End Enum
End Namespace
