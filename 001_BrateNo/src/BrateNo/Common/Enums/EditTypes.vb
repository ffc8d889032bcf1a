' Edit states numbered 1 to 4. Unknown is 4, not 0, so an unset value matches no member.
Namespace BrateNo.Common.Enums
    Public Enum EditTypes
        IsNew = 1
        Edit
        Locked
        Unknown
    End Enum
End Namespace
