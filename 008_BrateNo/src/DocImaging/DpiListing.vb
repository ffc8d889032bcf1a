' Holds one DPI option as text, with its size text and a standard-DPI flag.
Namespace BrateNo.DocImaging
Public Class DpiListing
    Public Property DpiText As String
    Public Property SizeText As String
    Public Property IsStandardDpi As Boolean
End Class
End Namespace
