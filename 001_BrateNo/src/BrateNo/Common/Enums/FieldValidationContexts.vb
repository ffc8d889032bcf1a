' Validation contexts. None is 0 and the default, and the rest count on from Process at 1 to
' MarriageField at 5.
Namespace BrateNo.Common.Enums

    Public Enum FieldValidationContexts
        None = 0
        Process = 1
        Record
        ProcessAndRecord
        Save
        MarriageField
    End Enum

End Namespace
