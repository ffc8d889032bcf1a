Namespace BrateNo
''' <summary>
''' The classes of a document, one a line, in rptDocument.
''' </summary>
Public Class rptSubClasses

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
End Namespace
