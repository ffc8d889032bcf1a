' Selects the party, city or rural grid view; PartyView is zero.
Namespace BrateNo.GridViews.Converters
Public Enum ViewTypeEnum
  PartyView
  CityView
  RuralView
End Enum
End Namespace
