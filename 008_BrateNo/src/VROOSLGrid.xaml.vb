Imports System.Windows
Imports System.Windows.Media.Animation

Namespace BrateNo
Partial Public Class VROOSLGrid

End Class
End Namespace
