' Data holder linking one widget to a dashboard, with its configuration text.
Namespace BrateNo.Common.Entities
Public Class DashboardWidgetEntity

    Public Property Id As Int64
    Public Property DashboardId As Int64
    Public Property WidgetId As Int64
    Public Property WidgetConfig As String
End Class
End Namespace
