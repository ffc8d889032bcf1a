' Chooses the XMP or Wang annotation format; Xmp is zero, the default.
Namespace BrateNo.ImagingBypass.Annotate
Public Enum AnnotationDataFormat
  Xmp
  Wang
End Enum
End Namespace
