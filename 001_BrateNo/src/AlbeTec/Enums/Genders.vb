' Lists genders, with None as 0, the default for an unset value.
Namespace AlbeTec.Enums

    Public Enum Genders
        None
        Male
        Female
    End Enum

End Namespace
