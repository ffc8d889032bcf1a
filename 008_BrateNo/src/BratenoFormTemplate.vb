Namespace BrateNo
    ''' <summary>
    ''' The base of the program's forms (the MDI children and dialogs built on it).
    ''' </summary>
    Public Class BratenoFormTemplate
        Inherits System.Windows.Forms.Form

    End Class
End Namespace
