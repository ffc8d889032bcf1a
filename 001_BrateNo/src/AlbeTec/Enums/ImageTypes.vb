' Classifies images as Public (1), Private (2) or Extra (3); the brackets escape keywords.
Namespace AlbeTec.Enums

    Public Enum ImageTypes
        [Public] = 1
        [Private]
        Extra
    End Enum

End Namespace
