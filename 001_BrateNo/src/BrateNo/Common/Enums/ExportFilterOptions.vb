' Export filter choices. Archive is 0 and the default, and None is 2.
Namespace BrateNo.Common.Enums
    Public Enum ExportFilterOptions
        Archive
        Validated
        None
    End Enum
End Namespace
