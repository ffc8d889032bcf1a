' Delimiter choices for data files. Values start at 1, so an unset zero matches no member.
Namespace BrateNo.Common.Enums
    Public Enum DataFileDelimiter
        Comma = 1
        Tab
        Pipe
        Custom
    End Enum

End Namespace
