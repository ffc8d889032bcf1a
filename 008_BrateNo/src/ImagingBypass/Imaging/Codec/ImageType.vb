' Lists only Tiff, fixed at 3, so zero names no image type.
Namespace BrateNo.ImagingBypass.Imaging.Codec
Public Enum ImageType
  Tiff = 3
End Enum
End Namespace
