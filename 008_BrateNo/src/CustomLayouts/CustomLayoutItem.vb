Namespace BrateNo.CustomLayouts
''' <summary>
''' One positioned text element of a custom layout, in hundredths of an inch. Text is the template
''' with its [tags]; Value is what ReplaceTags made of it for the row being drawn.
''' </summary>
Public Class CustomLayoutItem
    Public Property Font As Font = New Font("Tahoma", 13, FontStyle.Regular, GraphicsUnit.Point)
    Public Property Size As Size
    Public Property Location As Point
    Public Property Text As String = ""
    Public Property HAlignment As HorizontalAlignment = HorizontalAlignment.Left
    Public Property Value As String
    Public Property ID As String
End Class
End Namespace
