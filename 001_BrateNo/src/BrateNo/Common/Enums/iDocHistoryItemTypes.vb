' Numbers history entry kinds from 1, so no member has 0, the enum's default value.
Namespace BrateNo.Common.Enums
Public Enum iDocHistoryItemTypes
    View = 1
    Print = 2
    Subscription = 3
    ElectronicCertifiedCopyRequests = 4
End Enum
End Namespace
