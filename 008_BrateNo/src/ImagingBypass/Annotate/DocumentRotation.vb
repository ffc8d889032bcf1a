' Offers only 90, 180 and 270 degree turns; a zero value means Rotate90.
Namespace BrateNo.ImagingBypass.Annotate
Public Enum DocumentRotation
  Rotate90
  Rotate180
  Rotate270
End Enum
End Namespace
