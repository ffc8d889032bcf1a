' Holds a document number, the page numbers flagged as non-sequential for that document, and
' whether the document was created; the page list starts empty.
Namespace BrateNo.Common.POCO.DataIntegrationWizard

    Public Class NonSequentialPagesListing

        Public Property DocumentNumber As String
        Public Property NonSequentialPages As List(Of Integer)
        Public Property DocumentCreated As Boolean

        Public Sub New()
            NonSequentialPages = New List(Of Integer)
        End Sub

    End Class

End Namespace
