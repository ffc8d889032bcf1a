' Says when field validation runs; values count from None (0) to Save (4).
Namespace AlbeTec.Enums
    Public Enum FieldValidationContexts
        None = 0
        Process
        Record
        ProcessAndRecord
        Save
    End Enum
End Namespace
