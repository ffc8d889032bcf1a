' Gives View = 1 and Print = 2, the same numbers that iDocHistoryItemTypes uses.
Namespace BrateNo.Common.Enums
Public Enum iDocSubscriptionProductTypes
    View = 1
    Print = 2
End Enum
End Namespace
