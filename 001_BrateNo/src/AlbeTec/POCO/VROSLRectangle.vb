' Pairs a System.Drawing Rectangle with tooltip text for that area.
Imports System.Drawing

Namespace AlbeTec.POCO
Partial Public Class VROSLRectangle
	Public Property Square As Rectangle
	Public Property ToolTipText As String
End Class
End Namespace
