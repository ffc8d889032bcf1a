Namespace BrateNo
''' <summary>
''' The documents a document relates to and those relating to it, in rptDocument.
''' </summary>
Public Class rptSubRelating

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
End Namespace
