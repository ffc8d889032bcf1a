' Environment categories with explicit values. All is 0 and therefore the default.
Namespace BrateNo.Common.Enums
    Public Enum EnvironmentTypes
        All = 0
        OperatingSystem = 1
        SqlServer = 2
        DotNet = 3
    End Enum
End Namespace
