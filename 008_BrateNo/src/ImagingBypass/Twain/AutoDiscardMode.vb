' Lists only Auto, set to -1, so zero names no discard mode.
Namespace BrateNo.ImagingBypass.Twain
Public Enum AutoDiscardMode
    Auto = -1
End Enum
End Namespace
