Namespace BrateNo.ImagingBypass.Imaging.WinControls

  ''' <summary>
  ''' Summary of enum MouseToolType.
  ''' </summary>
Public Enum MouseToolType    
    ''' <summary>
    ''' Every value from 0 to 7 is explicit, so reordering the lines leaves the numbers unchanged.
    ''' </summary>
    None = 0    
    Selection = 1    
    Pan = 2
    Magnifier = 3
    Zoom = 4
    ZoomIn = 5
    ZoomOut = 6
    ZoomArea = 7

  End Enum
End Namespace
