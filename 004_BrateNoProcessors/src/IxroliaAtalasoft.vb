#Region " Namespaces "

Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.Codec.Pdf
Imports Atalasoft.Imaging.ImageProcessing

#End Region ' Namespaces

Namespace Global.IxroliaAtalasoft

    ''' <summary>
    ''' The imaging conversions the processors hand off: PDF to TIFF, TIFF to bitonal Group 4, and a change of
    ''' resolution that resamples the pixels to keep the page's size.
    ''' </summary>
    Public Class IxroliaAtalasoft

        ''' <summary>
        ''' Writes every page of the PDF into one multi-page TIFF named after the PDF in the output folder, and
        ''' returns its full path. For example "C:\in\deed.pdf" gives "&lt;outputFileDirectory&gt;\deed.tif".
        ''' </summary>
        Public Function ConvertPdfToTiff(sourceFilePath As String, outputFileDirectory As String) As String
            Dim outputFilePath As String = IO.Path.Combine(outputFileDirectory, IO.Path.GetFileNameWithoutExtension(sourceFilePath) & ".tif")
            Using pages As New ImageCollection
                Using pdfStream As IO.FileStream = IO.File.OpenRead(sourceFilePath)
                    Dim decoder As New PdfDecoder
                    Dim pageCount As Integer = decoder.GetFrameCount(pdfStream)
                    For i As Integer = 0 To pageCount - 1
                        pdfStream.Seek(0, IO.SeekOrigin.Begin)
                        pages.Add(decoder.Read(pdfStream, i, Nothing))
                    Next
                End Using
                Using tiffStream As New IO.FileStream(outputFilePath, IO.FileMode.Create, IO.FileAccess.Write)
                    Dim encoder As New TiffEncoder(TiffCompression.Deflate)
                    encoder.Save(tiffStream, pages, Nothing)
                End Using
            End Using
            Return outputFilePath
        End Function

        ''' <summary>
        ''' Rewrites the TIFF in place with every page bitonal and Group 4 compressed, and returns its path.
        ''' </summary>
        Public Function ConvertTifToG4(filePath As String) As String
            Dim pages As ImageCollection = _ReadPages(filePath)
            Using pages
                For i As Integer = 0 To pages.Count - 1
                    If pages(i).PixelFormat <> PixelFormat.Pixel1bppIndexed Then
                        Dim bitonal As AtalaImage = pages(i).GetChangedPixelFormat(PixelFormat.Pixel1bppIndexed)
                        pages(i).Dispose()
                        pages(i) = bitonal
                    End If
                Next
                Using tiffStream As New IO.FileStream(filePath, IO.FileMode.Create, IO.FileAccess.Write)
                    Dim encoder As New TiffEncoder(TiffCompression.Group4FaxEncoding)
                    encoder.Save(tiffStream, pages, Nothing)
                End Using
            End Using
            Return filePath
        End Function

        ''' <summary>
        ''' Makes a TIFF that the eRecording plugin accepts: a file with any page that is not bitonal, or not
        ''' Group 4 compressed, is rewritten in place as bitonal Group 4. The caller moves the file into the
        ''' archive folder afterwards; nothing is written there here.
        ''' </summary>
        Public Sub CheckAndConvertTifs(imageFile As IO.FileInfo, archiveFolder As String)
            Dim directories As New Atalasoft.Imaging.Metadata.TiffFile
            Using tiffStream As IO.FileStream = imageFile.OpenRead()
                directories.Read(tiffStream)
            End Using
            ' In the TIFF Compression tag, 4 is CCITT Group 4.
            Const tiffTagGroup4 As Integer = 4
            Dim isG4 As Boolean = directories.Images.Count > 0 AndAlso directories.Images.All(
                Function(page)
                    Dim compression = page.Tags.LookupTag(Atalasoft.Imaging.Metadata.TiffTagID.Compression)
                    Dim bits = page.Tags.LookupTag(Atalasoft.Imaging.Metadata.TiffTagID.BitsPerSample)
                    Return compression IsNot Nothing AndAlso CInt(compression.Data) = tiffTagGroup4 AndAlso
                        (bits Is Nothing OrElse CInt(bits.Data) = 1)
                End Function)
            If Not isG4 Then ConvertTifToG4(imageFile.FullName)
        End Sub

        ''' <summary>
        ''' Resamples the image so that at the new resolution it keeps its printed size. For example 1700x2200
        ''' pixels at 200 dpi changed to 300 dpi gives 2550x3300 pixels (fractions of a pixel are dropped).
        ''' </summary>
        Public Function ChangeImageResolution(x As Integer, y As Integer, sourceImage As AtalaImage) As AtalaImage
            Dim resolution As New Dpi(x, y, ResolutionUnit.DotsPerInch)
            Dim scaleX As Single = CSng(resolution.X) / CSng(sourceImage.Resolution.X)
            Dim scaleY As Single = CSng(resolution.Y) / CSng(sourceImage.Resolution.Y)
            Dim size As New SizeF(scaleX * sourceImage.Width, scaleY * sourceImage.Height)
            Dim resizeCommand As New ResampleCommand(size.ToSize())
            Dim returnImage As AtalaImage = resizeCommand.Apply(sourceImage).Image
            returnImage.Resolution = resolution
            Return returnImage
        End Function

        Private Function _ReadPages(filePath As String) As ImageCollection
            Dim pages As New ImageCollection
            Using tiffStream As IO.FileStream = IO.File.OpenRead(filePath)
                Dim decoder As New TiffDecoder
                Dim pageCount As Integer = decoder.GetFrameCount(tiffStream)
                For i As Integer = 0 To pageCount - 1
                    tiffStream.Seek(0, IO.SeekOrigin.Begin)
                    pages.Add(decoder.Read(tiffStream, i, Nothing))
                Next
            End Using
            Return pages
        End Function

    End Class

End Namespace
