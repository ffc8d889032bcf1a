' Offers only BlackAndWhite, at zero, as the scan pixel type.
Namespace BrateNo.ImagingBypass.Twain
Public Enum ImagePixelType
  BlackAndWhite
End Enum
End Namespace
