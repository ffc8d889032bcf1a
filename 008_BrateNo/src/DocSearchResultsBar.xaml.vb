Imports System.Windows.Controls

Namespace BrateNo
Partial Public Class DocSearchResultsBar
    Inherits UserControl

End Class
End Namespace
