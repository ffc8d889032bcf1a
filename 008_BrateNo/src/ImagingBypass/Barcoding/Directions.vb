' Single-bit values East 1, South 2, West 4 and North 8 let directions combine with Or.
Namespace BrateNo.ImagingBypass.Barcoding
Public Enum Directions
  None = 0
  North = 8
  East = 1
  South = 2
  West = 4
End Enum
End Namespace
