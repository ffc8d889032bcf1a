' Holds a single barcode symbology, Code39, with the explicit value &H20.
Namespace BrateNo.ImagingBypass.Barcoding
Public Enum Symbologies
  Code39 = &H20
End Enum
End Namespace
