' Switches lot display between LegacyMode, the zero default, and VROOSLMode.
Namespace BrateNo
Public Enum LotDisplayModes
  LegacyMode
  VROOSLMode
End Enum
End Namespace
