Namespace BrateNo
Partial Public Class frmDocument

    ''' <summary>
    ''' Document > Preview Integration XML: the XML the assessor integration makes of the open
    ''' document, shown in its preview window.
    ''' </summary>
    Private Sub PreviewIntegrationBarButton_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewIntegrationBarButton.ItemClick
        Dim controller As New IntegrationController(CInt(lDocID), BrateNo.Common.Enums.AssessorServiceTypes.Eagle)
        Using preview As New PreviewIntegrationXmlForm With {.XmlListing = String.Join(Environment.NewLine, controller.ToXML())}
            preview.ShowDialog(Me)
        End Using
    End Sub

End Class
End Namespace
