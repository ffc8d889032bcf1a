' Document grid layouts. RuralView is 0, so it is the default value.
Namespace BrateNo.Common.Enums
    Public Enum DocumentGridViews
        RuralView = 0
        CityView = 1
        PartyView = 2
    End Enum
End Namespace
