Imports System.Windows.Controls
Imports System.Windows
Imports System.Windows.Media.Animation

Namespace BrateNo
Partial Public Class eRecProcessButton
    Inherits UserControl
End Class
End Namespace
