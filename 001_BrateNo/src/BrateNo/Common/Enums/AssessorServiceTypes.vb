' Enumerates assessor service kinds, numbered implicitly from zero in declaration order.
Namespace BrateNo.Common.Enums
    Public Enum AssessorServiceTypes
        Eagle
        Orion
    End Enum
End Namespace
