' Holds a widget catalog's 64-bit identifier and its name.
Namespace BrateNo.Common.Entities
Public Class WidgetCatalogEntity
    Public Property Id As Long
    Public Property Name As String
End Class
End Namespace
