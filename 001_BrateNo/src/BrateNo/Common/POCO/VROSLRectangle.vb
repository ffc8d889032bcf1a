' Pairs a System.Drawing Rectangle with a tooltip text string.
Imports System.Drawing

Namespace BrateNo.Common.POCO
Public Class VROSLRectangle
    Public Property Square As Rectangle
    Public Property ToolTipText As String
End Class

End Namespace
