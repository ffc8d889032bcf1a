' Holds a row, column and section index together as one value.
Namespace BrateNo
Public Class VROOSLSectionInfo
    Public Property Row As Integer
    Public Property Column As Integer
    Public Property SectionIndex As Integer
End Class
End Namespace
