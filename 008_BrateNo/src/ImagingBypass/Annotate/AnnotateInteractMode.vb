' None is 0 and View is 1; Author is set to 3, skipping 2.
Namespace BrateNo.ImagingBypass.Annotate
Public Enum AnnotateInteractMode
  None
  View
  Author = 3
End Enum
End Namespace
