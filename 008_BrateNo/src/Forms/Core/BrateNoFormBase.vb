Imports System.IO
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.Codec.Pdf
Imports Atalasoft.Imaging.Drawing

Namespace BrateNo.Forms.Core
    ''' <summary>
    ''' Base of the forms that send document images: makes one PDF of the pages of image files, with
    ''' each page's annotations (the redactions) burned into it and, when given, a watermark text
    ''' laid faintly across it.
    ''' </summary>
    Public Class BrateNoFormBase
        Inherits BratenoFormTemplate

        ''' <summary>Every page of the files that exist, in order, as one PDF.</summary>
        Protected Function CombineImagesAndGetRedactedPDF(ByVal imagePaths As List(Of String), Optional ByVal watermarkText As String = "") As MemoryStream
            Dim pdf As New MemoryStream
            Using pages As New ImageCollection, viewer As New AnnotateViewer
                For Each imagePath In imagePaths.Where(Function(p) File.Exists(p))
                    Dim frameCount As Integer
                    Using stream = File.OpenRead(imagePath)
                        frameCount = New TiffDecoder().GetFrameCount(stream)
                    End Using
                    For frame = 0 To frameCount - 1
                        viewer.Open(imagePath, frame, True)
                        viewer.Burn()
                        Dim page As AtalaImage = viewer.Image.Clone()
                        If Not String.IsNullOrWhiteSpace(watermarkText) Then _DrawWatermark(page, watermarkText)
                        pages.Add(page)
                    Next
                Next
                Dim encoder As New PdfEncoder
                encoder.Save(pdf, pages, Nothing)
            End Using
            pdf.Position = 0
            Return pdf
        End Function

        ''' <summary>The text, large and faint, on the page's diagonal.</summary>
        Private Sub _DrawWatermark(ByVal page As AtalaImage, ByVal text As String)
            Dim format As New TextFormat(TextAlignment.Near, 45)
            Using font As New Font("Arial", Math.Max(12, page.Width \ 12), FontStyle.Bold, GraphicsUnit.Pixel)
                Dim size = Canvas.CalculateTextSize(text, font, format)
                Dim position As New Point((page.Width - size.Width) \ 2, (page.Height - size.Height) \ 2)
                Dim pageCanvas As New Canvas(page)
                pageCanvas.DrawText(text, position, font, New SolidFill(Color.FromArgb(32, Color.Black)), format)
            End Using
        End Sub

    End Class
End Namespace
