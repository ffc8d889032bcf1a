Namespace BrateNo.ImagingBypass.Imaging.WinControls

  ''' <summary>
  ''' Summary of AntialiasDisplayMode.
  ''' </summary>
Public Enum AntialiasDisplayMode
    ''' <summary>
    ''' No anitaliasing; most common way to display images in most software.
    ''' </summary>
    None = 0

    ''' <summary>
    ''' Uses 256 shades of gray for antialiasing.
    ''' </summary>
    ScaleToGray = 1

    ''' <summary>
    ''' Reduction only, without ScaleToGray improves quality of reduction.
    ''' </summary>
    ReductionOnly = 2

    ''' <summary>
    ''' Combination of ScaleToGray and Reduction. 
    ''' </summary>
    Full = 3
  End Enum
End Namespace
