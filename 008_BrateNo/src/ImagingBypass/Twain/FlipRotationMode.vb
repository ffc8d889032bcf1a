' Chooses Book or FanFold flip handling; Book is zero, the default.
Namespace BrateNo.ImagingBypass.Twain
Public Enum FlipRotationMode
  Book
  FanFold
End Enum
End Namespace
