' Draws tool strips with the system look but paints no border.
Namespace BrateNo.Classes.Core
Public Class BrateNoToolStripRenderer
    Inherits ToolStripSystemRenderer

    Public Sub New()
    End Sub

    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As ToolStripRenderEventArgs)
    End Sub

End Class
End Namespace
