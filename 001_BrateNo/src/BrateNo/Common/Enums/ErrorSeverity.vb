Namespace BrateNo.Common.Enums

    ''' <summary>
    ''' This is how errors & Debug Information are categorized/grouped
    ''' </summary>
    Public Enum ErrorSeverity
        ''' <summary>
        ''' NonCritical is 0, so an unset severity reads as non-critical.
        ''' </summary>
        NonCritical
        Critical 'Used in AppInit_v4
        Warning
        Normal
        [Error]
        Information
        ValidationIssue
        Hard
        Standard
        Blocking
        Informational
        Failed
        Must
    End Enum
End Namespace
