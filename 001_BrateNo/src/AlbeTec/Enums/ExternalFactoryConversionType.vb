' Picks a conversion format, with None as 0 and explicit values up to 7.
Namespace AlbeTec.Enums

    Public Enum ExternalFactoryConversionType
        None = 0
        CSV = 1
        XML = 2
        ColoradoTextFile = 3
        MultiCSV = 4
        MultiText = 5
        DefinedType = 6
        MissouriTextFile = 7
    End Enum
End Namespace
