' Gathers per-result export outcomes and error messages, with both lists starting empty.
Namespace BrateNo.Common
    Public Class MelriBexExportResult
        Public Sub New()
            ExportResults = New List(Of iDocSync.iDocSyncExportResults)
            Errors = New List(Of String)
        End Sub

        Public Property Errors As List(Of String)
        Public Property ExportResults As List(Of iDocSync.iDocSyncExportResults)
        ''' <summary>
        ''' Summed on each read into the implicit return value, which starts at 0: counts of 3 and 4
        ''' give 7, and no results give 0.
        ''' </summary>
        Public ReadOnly Property ExportedDocumentCount As Integer
            Get
                For Each item In ExportResults
                    ExportedDocumentCount += item.ExportedDocumentCount
                Next
            End Get
        End Property

        Public Property LastSyncTime As String

    End Class
End Namespace
