' Holds one key/value option for a widget on a dashboard, told apart by the widget's document
' index.
Namespace BrateNo.Common.Entities
Public Class WidgetOptionEntity

    Public Property DashboardID As Long
    Public Property WidgetID As Long
    Public Property WidgetDocumentIndex As Integer
    Public Property OptionKey As String
    Public Property OptionValue As String
End Class
End Namespace
