' Names form option groups; Documents is the sole member, fixed at 1.
Namespace AlbeTec.Enums

    Public Enum FormOptionType
        Documents = 1
    End Enum

End Namespace
