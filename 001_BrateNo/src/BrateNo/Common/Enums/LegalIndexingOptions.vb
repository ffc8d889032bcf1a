' Legal indexing choices.
Namespace BrateNo.Common.Enums
Public Enum LegalIndexingOptions
    NoChoice = 0
    Subdivision = 1
    CityAndSubdivision = 2
    ''' <summary>
    ''' Implicit values continue from 2: BySubdivision is 3, and so on through SubdivisionOnly at 9.
    ''' </summary>
    BySubdivision
    ByCity
    DoNotLegalIndex
    LegalIndexWhenMissingSomeInfo
    LegalIndexEvenWhenDataIsMissing
    CitySubdivision
    SubdivisionOnly
End Enum
End Namespace
