' Error codes start at 1, so the enum's default value 0 matches no member.
Namespace BrateNo.Common
Public Enum TaxwiseServiceErrorCodes
    NoTitleNumberPassed = 1
    TitleNotFound = 2
    GeneralException = 3
    SalesTaxNumberNotPassed = 4
    InvalidTitleId = 5
End Enum
End Namespace
