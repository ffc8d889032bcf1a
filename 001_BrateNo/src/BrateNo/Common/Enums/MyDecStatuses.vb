' Status codes with spaced values 1, 5, 10, 20 and 30; no member has 0.
Namespace BrateNo.Common.Enums

    Public Enum MyDecStatuses

        CLOSINGCOMPLETED = 1
        SUBMITTED = 5
        RECORDED = 10
        REJECTED = 20
        VOIDED = 30

    End Enum

End Namespace
