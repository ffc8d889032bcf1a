' Lists one thumbnail view attribute, DisplayName, fixed at value 4.
Namespace BrateNo.ImagingBypass.Imaging.WinControls
Public Enum ThumbViewAttribute
    DisplayName = 4
  End Enum
End Namespace
