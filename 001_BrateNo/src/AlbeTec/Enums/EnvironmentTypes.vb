' Picks an environment category; All is 0 and each specific kind has an explicit number.
Namespace AlbeTec.Enums

    Public Enum EnvironmentTypes
        All = 0
        OperatingSystem = 1
        SqlServer = 2
        DotNet = 3
    End Enum
End Namespace
