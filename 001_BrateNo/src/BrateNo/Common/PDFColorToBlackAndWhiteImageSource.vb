Namespace BrateNo.Common
    ''' <summary>
    ''' Declares no members, so it holds no state and has no behaviour of its own.
    ''' </summary>
    Public Class PDFColorToBlackAndWhiteImageSource

    End Class
End Namespace
