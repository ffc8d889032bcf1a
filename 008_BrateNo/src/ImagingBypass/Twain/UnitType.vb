' Offers only Inches, at zero, as the scanning unit type.
Namespace BrateNo.ImagingBypass.Twain
Public Enum UnitType
  Inches	
End Enum
End Namespace
