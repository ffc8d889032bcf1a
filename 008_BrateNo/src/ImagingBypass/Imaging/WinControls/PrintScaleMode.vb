Namespace BrateNo.ImagingBypass.Imaging.WinControls
Public Enum PrintScaleMode
    ''' <summary>
    ''' the image will print at 100%.  
    ''' </summary>
    None = 0

    ''' <summary>
    ''' (default setting) the image will fit between the margin.
    ''' </summary>
    FitToMargins = 1

    ''' <summary>
    ''' the image will fit within the printable area of the page.  
    ''' </summary>
    FitToEdges = 2
  End Enum
End Namespace
