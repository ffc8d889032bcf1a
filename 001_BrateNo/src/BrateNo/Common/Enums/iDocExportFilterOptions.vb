' Export filter choices; ExportAll has no explicit number, so it follows None as 3.
Namespace BrateNo.Common.Enums
Public Enum iDocExportFilterOptions
    Archive = 0
    Validated = 1
    None = 2
    ExportAll
End Enum
End Namespace
