' Lists only Group 4 fax encoding, with its value fixed at 2.
Namespace BrateNo.ImagingBypass.Imaging.Codec
Public Enum TiffCompression
  [Group4FaxEncoding] = 2
End Enum
End Namespace
