' Enumerates license statuses numbered from 1, so zero matches none of them.
Namespace BrateNo.Common.Enums
    Public Enum CPLStatuses
        Approved = 1
        Denied = 2
        Pending = 3
        Revoked = 4
        Suspended = 5
    End Enum
End Namespace
