Namespace BrateNo.ImagingBypass.Imaging.WinControls
Public Enum AutoZoomMode
    ''' <summary>
    ''' No default zooming -- images are displayed at 100%. 
    ''' </summary>
    None = 0

    ''' <summary>
    ''' Best Fit is the most commonly used mode.
    ''' </summary>
    BestFit = 1

    ''' <summary>
    ''' Same as Best Fit, except this won't enlarge images smaller than the view port.  
    ''' </summary>
    BestFitShrinkOnly = 2

    ''' <summary>
    ''' Always fit to the width of the viewport.
    ''' </summary>
    FitToWidth = 3

    ''' <summary>
    ''' Always fit to the height of the viewport.
    ''' </summary>
    FitToHeight = 4
  End Enum
End Namespace
