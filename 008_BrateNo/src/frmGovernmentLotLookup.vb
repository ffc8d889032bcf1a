Namespace BrateNo
''' <summary>
''' The government lot lookup the document form keeps beside it; the document form hides it when
''' it loses focus.
''' </summary>
Public Class frmGovernmentLotLookup
    Inherits System.Windows.Forms.Form
End Class
End Namespace
