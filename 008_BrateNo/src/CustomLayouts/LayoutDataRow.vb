Namespace BrateNo.CustomLayouts
''' <summary>
''' One record for a layout: each [tag] and the text that replaces it.
''' </summary>
Public Class LayoutDataRow
    Inherits Dictionary(Of String, String)
End Class
End Namespace
