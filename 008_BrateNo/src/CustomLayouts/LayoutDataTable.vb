Namespace BrateNo.CustomLayouts
''' <summary>
''' The records a layout section is drawn from, in order; the top level uses only the first.
''' </summary>
Public Class LayoutDataTable
    Inherits List(Of LayoutDataRow)
End Class
End Namespace
