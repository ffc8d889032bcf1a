' Groups widget entities under a named category and builds a display label with their count.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO
Public Class WidgetCategory
    Public Property Id As Long
    Public Property Name As String
    Public Property Widgets As New List(Of WidgetEntity)
    Public ReadOnly Property NameAndCount() As String
        Get
            ' Example: Name "Sales" with 3 widgets gives "Sales (3)"; Widgets starts as an empty
            ' list, giving "(0)".
            Return $"{Name} ({Widgets.Count})"
        End Get
    End Property
End Class
End Namespace
