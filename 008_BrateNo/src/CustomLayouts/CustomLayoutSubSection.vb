Namespace BrateNo.CustomLayouts
''' <summary>
''' A repeating band of a custom layout: its items are drawn once per data row of the section's
''' name, starting at Top. Height is set while rendering to the space the rows took.
''' </summary>
Public Class CustomLayoutSubSection
    Public Property Name As String
    Public Property Top As Integer
    Public Property Height As Integer
    Public Property Items As New List(Of CustomLayoutItem)
End Class
End Namespace
