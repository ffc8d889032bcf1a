' Picks how a click places a new annotation; Default is zero.
Namespace BrateNo.ImagingBypass.Annotate
Public Enum CreateAnnotationMode
  [Default]
  SingleClickLocation
  DoubleClickLocation
  SingleClickCenter
  DoubleClickCenter
End Enum
End Namespace
