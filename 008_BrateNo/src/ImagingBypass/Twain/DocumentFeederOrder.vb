Namespace BrateNo.ImagingBypass.Twain
Public Enum DocumentFeederOrder
    ''' <summary>  
    ''' The specifies that the top of the page is fed first.
    ''' This is the most commonly used feeder order.  
    ''' </summary>
    FirstPageFirst = 0
  End Enum
End Namespace
