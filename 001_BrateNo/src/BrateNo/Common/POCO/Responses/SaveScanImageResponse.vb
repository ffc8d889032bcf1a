' Holds a saved scan's output path, its blank flag and a resolution flag that starts as True.
Namespace BrateNo.Common.POCO.Responses
Public Class SaveScanImageResponse
    Public Property OutputPath() As String

    Public Property AllPagesCorrectResolution As Boolean = True

    Public Property WasBlank() As Boolean

End Class
End Namespace
