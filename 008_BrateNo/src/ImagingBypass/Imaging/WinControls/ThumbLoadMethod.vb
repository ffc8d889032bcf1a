' Loads thumbnails for the entire folder (0) or when visible (1).
Namespace BrateNo.ImagingBypass.Imaging.WinControls
Public Enum ThumbLoadMethod
    EntireFolder = 0
    WhenVisible = 1
  End Enum
End Namespace
