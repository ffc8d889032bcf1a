' Builds the control's interface from its designer-defined layout on construction.
Namespace BrateNo
Public Class ProcessDetailControl
    Public Sub New()
        InitializeComponent()
    End Sub
#Region "Repository Functions"
#End Region
    Public Sub MarkComplete()

    End Sub
End Class
End Namespace
