Namespace BrateNo
''' <summary>
''' The legal descriptions of a document in rptDocument (lot, block, city, subdivision, section, township, range and the legal text), from its "Legals" table.
''' </summary>
Public Class rptSubLegals

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
End Namespace
