' US Letter is 3 and US Legal is 4, so zero names no frame size.
Namespace BrateNo.ImagingBypass.Twain
Public Enum StaticFrameSizeType
  LetterUS = 3	
  LegalUS = 4	
End Enum
End Namespace
