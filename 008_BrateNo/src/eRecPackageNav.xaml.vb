Namespace BrateNo
Partial Public Class eRecPackageNav
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Named elements such as LayoutRoot exist only after InitializeComponent runs.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    
End Class
End Namespace
