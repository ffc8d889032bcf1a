' Gender values numbered 0 to 3, with None as 0 and the default.
Namespace BrateNo.Common.Enums
    Public Enum Genders
        None
        Male
        Female
        Other
    End Enum
End Namespace
