' Legal indexing choices: NoChoice (0), Subdivision (1) and CityAndSubdivision (2).
Namespace AlbeTec.Enums

    Public Enum LegalIndexingOptions
        NoChoice
        Subdivision
        CityAndSubdivision
    End Enum

End Namespace
