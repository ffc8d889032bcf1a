' Holds two dashboard records: a widget placed by stack and index on a dashboard, and the
' dashboard itself with owner, sharing flag and config text.
Namespace BrateNo.Common.Entities
Public Class UserDashboardWidgetEntity
    Public Property Id As Long
    Public Property DashboardId As Long
    Public Property UserId As Integer?
    Public Property DocumentName As String
    Public Property DisplayStack As Integer
    Public Property DisplayIndex As Integer
    Public Property WidgetId As Integer
End Class

''' <summary>
''' Id is a Long, the same type as the widget's DashboardId.
''' </summary>
Public Class DashboardEntity
    Public Property Id As Long
    Public Property Name As String
    Public Property UserId As Integer?
    Public Property IsShared As Boolean
    Public Property DashboardConfig As String
End Class
End Namespace
