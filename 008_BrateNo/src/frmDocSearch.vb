Namespace BrateNo
''' <summary>
''' Search Documents (the File menu): the document search and its results.
''' </summary>
Public Class frmDocSearch
    Inherits BratenoFormTemplate

    Friend ReadOnly DocumentSearch1 As New Controls.GridSearchControls.DocumentSearchControl With {.Name = "DocumentSearch1", .Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Search Documents"
        Size = New Size(960, 600)
        Controls.Add(DocumentSearch1)
        AcceptButton = DocumentSearch1.SearchButton
    End Sub

End Class
End Namespace
