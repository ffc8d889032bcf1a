Imports BrateNo.Common.POCO
Imports BrateNo.Services

Namespace BrateNo
Partial Public Class frmDocument

    ''' <summary>
    ''' Print (Ctrl+P): where the public printing module is licensed and its department and
    ''' instrument are set, the document goes to the workstation's public print queue through the
    ''' public printing window; otherwise the document report (its index, legals, related documents
    ''' and page images) is shown in the preview to print.
    ''' </summary>
    Private Sub tbbPrint_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrint.ItemClick
        If IsLicensedFor("PP") AndAlso New PublicPrintingService(SqlConnectionString).ArePublicPrintingOptionsSet() Then
            Using printForm As New Forms.Printing.PublicPrintingPrintDocumentForm(New List(Of PrintingDocument) From {_GetPrintingDocument()})
                printForm.ShowDialog(Me)
            End Using
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim report As New rptDocument
        report.PrepareReport(CInt(lDocID))
        report.Run()
        Dim preview As New frmPreview
        preview.arView.Document = report.Document
        preview.Text = "Document " & DocNumber
        preview.MdiParent = Me.MdiParent
        preview.Show()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>The document with its pages, as the public printing window weighs it for the queue.</summary>
    Private Function _GetPrintingDocument() As PrintingDocument
        Return New PrintingDocument With {.DocumentId = CInt(lDocID), .DocumentNumber = DocNumber, .Instrument = cboInstrument.Text,
                                          .Selected = True, .ItemType = BrateNo.Common.Enums.PublicPrintingItemTypes.Document,
                                          .Pages = New ImageService(SqlConnectionString).GetPrintImageInfosForDocument(CInt(lDocID))}
    End Function

    ''' <summary>
    ''' Email: the document's page images go out through the email window, from the user's mail
    ''' settings (email_server, email_port and the rest).
    ''' </summary>
    Private Sub tbbEmail_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbEmail.ItemClick
        Dim documentIds As New List(Of Integer) From {CInt(lDocID)}
        Dim info As New BrateNo.Common.Email.InitializationInfo.EmailSearchResultImagesInitializationInfo With {
            .AllDocumentIds = documentIds, .SelectedDocumentIds = documentIds,
            .AllowAllDocumentsOption = True, .AllowSelectedDocumentsOption = False, .SupportSplitting = True}
        Using emailForm As New Forms.ImportExportEmail.EmailSearchResultsImagesForm(info)
            emailForm.ShowDialog(Me)
        End Using
    End Sub

End Class
End Namespace
