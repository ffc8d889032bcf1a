' Lien expiration bases. LienRecordDate is 1 and LienReceivedDate 2, so zero names neither.
Namespace BrateNo.Common.Enums
    Public Enum LienExpirationDateCalculationMethods
        LienRecordDate = 1
        LienReceivedDate
    End Enum
End Namespace
