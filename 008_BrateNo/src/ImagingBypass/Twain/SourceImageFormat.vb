' Offers only Tiff, at zero, as the scanned source format.
Namespace BrateNo.ImagingBypass.Twain
Public Enum SourceImageFormat
    Tiff	
End Enum
End Namespace
