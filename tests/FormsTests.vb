Imports System.Windows.Forms
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging.WinControls
Imports Xunit

''' <summary>
''' The page viewer the document and historical index screens hold (DocImageControl): the zoom the
''' workstation setting names, the paging it hands back to its form, and how redactions show.
''' The controls need a display (xvfb).
''' </summary>
Public Class FormsTests

    Private Shared Function Viewer(control As BrateNo.DocImageControl) As AnnotateViewer
        Return DirectCast(control.Controls("imgMain"), AnnotateViewer)
    End Function

    Private Shared Function ToolItem(control As BrateNo.DocImageControl, name As String) As ToolStripItem
        Return DirectCast(control.Controls("tsImage"), ToolStrip).Items(name)
    End Function

    <Fact>
    Public Sub PageViewerZoomsAsTheZoomBoxNamesIt()
        Using control As New BrateNo.DocImageControl
            control.LoadZoomRates()
            Dim zoomBox = DirectCast(ToolItem(control, "tscZoom"), ToolStripComboBox)
            Assert.Contains("Page Width", zoomBox.Items.Cast(Of String))

            zoomBox.Text = "Page Width"
            control.ZoomImage()
            Assert.Equal(AutoZoomMode.FitToWidth, Viewer(control).AutoZoom)

            zoomBox.Text = "150%"
            control.ZoomImage()
            Assert.Equal(AutoZoomMode.None, Viewer(control).AutoZoom)
            Assert.Equal(1.5, Viewer(control).Zoom, 3)

            ' Text that names no zoom leaves the page as it was.
            zoomBox.Text = "Custom"
            control.ZoomImage()
            Assert.Equal(1.5, Viewer(control).Zoom, 3)
        End Using
    End Sub

    <Fact>
    Public Sub PageViewerAsksItsFormForTheNextAndPreviousPage()
        Using control As New BrateNo.DocImageControl
            Dim asked As New List(Of String)
            AddHandler control.LoadNextPage, Sub() asked.Add("next")
            AddHandler control.LoadPreviousPage, Sub() asked.Add("previous")

            ToolItem(control, "tsbNextImage").PerformClick()
            ToolItem(control, "tsbPreviousImage").PerformClick()

            Assert.Equal({"next", "previous"}, asked)
        End Using
    End Sub

    <Fact>
    Public Sub RedactionsShowTransparentOnScreenAndSolidForSaving()
        Using control As New BrateNo.DocImageControl
            Dim layer As New LayerAnnotation
            Dim redaction As New RectangleAnnotation
            layer.Items.Add(redaction)
            Viewer(control).Annotations.Layers.Add(layer)
            Viewer(control).Annotations.CurrentLayer = layer

            control.ShowTransparentRedactions = True
            Assert.Same(control.TransparentRedactionBrush, redaction.Fill)

            control.SetRedactionViewMode(False)
            Assert.Same(control.SolidRedactionBrush, redaction.Fill)
        End Using
    End Sub

End Class
