' Pixel formats with fixed numeric values; the 24-bit value is built with Or.
Namespace BrateNo.ImagingBypass.Imaging
Public Enum PixelFormat
  Pixel1bppIndexed = &H30101
  Pixel24bppBgr = (&H21808 Or (24 << 8))
End Enum
End Namespace
