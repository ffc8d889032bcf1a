Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

End Class
End Namespace
