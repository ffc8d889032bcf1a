' Lists sync log windows with implicit values 0 to 4, so Last24Hours is the default.
Namespace BrateNo.Common.Enums
Public Enum iDocSyncLogTimeframes
    Last24Hours
    Last48Hours
    Last7Days
    Last4Weeks
    All
End Enum
End Namespace
