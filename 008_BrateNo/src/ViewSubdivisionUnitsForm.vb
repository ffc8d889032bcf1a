Namespace BrateNo
''' <summary>
''' The window the document form keeps beside it to show a subdivision's units (blocks and lots);
''' the document form hides it when it loses focus.
''' </summary>
Public Class ViewSubdivisionUnitsForm
    Inherits System.Windows.Forms.Form
End Class
End Namespace
