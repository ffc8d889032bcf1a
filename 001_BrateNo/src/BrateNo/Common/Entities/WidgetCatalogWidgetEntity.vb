' Pairs one catalog ID with one widget ID, both 64-bit.
Namespace BrateNo.Common.Entities
Public Class WidgetCatalogWidgetEntity

    Public Property CatalogID As Long
    Public Property WidgetID As Long

End Class
End Namespace
