' Grades errors in two levels: NonCritical is 0 and the default, Critical is 1.
Namespace AlbeTec.Enums
    Public Enum ErrorSeverity
        NonCritical
        Critical
    End Enum
End Namespace
