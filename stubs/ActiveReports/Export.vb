' Stand-in for the ActiveReports exports (GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport and
' Export.Image.Tiff.Section.TiffExport): each page is drawn as an image and written in the plainest
' form that opens: a PDF with one image per page, or a (multi-page) TIFF.
Imports System.Drawing.Imaging
Imports Imaging = System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports GrapeCity.ActiveReports.Document

Namespace GrapeCity.ActiveReports.Export.Pdf.Section

    Public Class PdfExportOptions
        Public Property Application As String = ""
        Public Property Author As String = ""
        Public Property Subject As String = ""
        Public Property Title As String = ""
    End Class

    Public Class PdfExport
        Public ReadOnly Property Options As New PdfExportOptions
        ''' <summary>Resolution of the page images.</summary>
        Public Property ImageResolution As Integer = 150

        Public Sub Export(ByVal document As SectionDocument, ByVal stream As Stream)
            Dim objects As New List(Of Byte())
            Dim pageIds As New List(Of Integer)
            Dim n = document.Pages.Count
            ' Objects: 1 catalog, 2 page tree, 3 info, then per page: page, contents, image.
            For i = 0 To n - 1
                pageIds.Add(4 + i * 3)
            Next
            objects.Add(Ascii("<< /Type /Catalog /Pages 2 0 R >>"))
            objects.Add(Ascii("<< /Type /Pages /Kids [" & String.Join(" ", pageIds.Select(Function(id) id & " 0 R")) & "] /Count " & n & " >>"))
            objects.Add(Ascii("<< /Producer " & PdfText(Options.Application) & " /Author " & PdfText(Options.Author) & " /Subject " & PdfText(Options.Subject) & " /Title " & PdfText(Options.Title) & " >>"))
            For i = 0 To n - 1
                Dim page = document.Pages(i)
                Dim w = page.Width * 72, h = page.Height * 72
                Dim jpeg As Byte()
                Dim pw, ph As Integer
                Using bmp = page.ToBitmap(ImageResolution, n), ms As New MemoryStream
                    bmp.Save(ms, ImageFormat.Jpeg)
                    jpeg = ms.ToArray()
                    pw = bmp.Width : ph = bmp.Height
                End Using
                Dim id = pageIds(i)
                objects.Add(Ascii(String.Format(Globalization.CultureInfo.InvariantCulture, "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0:0.##} {1:0.##}] /Resources << /XObject << /Im{2} {2} 0 R >> >> /Contents {3} 0 R >>", w, h, id + 2, id + 1)))
                Dim content = Ascii(String.Format(Globalization.CultureInfo.InvariantCulture, "q {0:0.##} 0 0 {1:0.##} 0 0 cm /Im{2} Do Q", w, h, id + 2))
                objects.Add(Concat(Ascii("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf), content, Ascii(vbLf & "endstream")))
                objects.Add(Concat(Ascii("<< /Type /XObject /Subtype /Image /Width " & pw & " /Height " & ph & " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " & jpeg.Length & " >>" & vbLf & "stream" & vbLf), jpeg, Ascii(vbLf & "endstream")))
            Next
            Dim offsets As New List(Of Long)
            Dim start = stream.Position
            Dim write = Sub(b As Byte()) stream.Write(b, 0, b.Length)
            write(Ascii("%PDF-1.4" & vbLf))
            For i = 0 To objects.Count - 1
                offsets.Add(stream.Position - start)
                write(Ascii((i + 1) & " 0 obj" & vbLf))
                write(objects(i))
                write(Ascii(vbLf & "endobj" & vbLf))
            Next
            Dim xref = stream.Position - start
            Dim sb As New StringBuilder
            sb.Append("xref" & vbLf & "0 " & (objects.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets
                sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            sb.Append("trailer" & vbLf & "<< /Size " & (objects.Count + 1) & " /Root 1 0 R /Info 3 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            write(Ascii(sb.ToString()))
            stream.Flush()
        End Sub

        Public Sub Export(ByVal document As SectionDocument, ByVal filePath As String)
            Using fs As New FileStream(filePath, FileMode.Create)
                Export(document, fs)
            End Using
        End Sub

        Private Shared Function Ascii(ByVal s As String) As Byte()
            Return Encoding.GetEncoding("ISO-8859-1").GetBytes(s)
        End Function

        Private Shared Function PdfText(ByVal s As String) As String
            Return "(" & If(s, "").Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ")"
        End Function

        Private Shared Function Concat(ByVal ParamArray parts As Byte()()) As Byte()
            Return parts.SelectMany(Function(p) p).ToArray()
        End Function
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Export.Image.Tiff.Section

    Public Enum CompressionScheme
        None
        Rle
        Ccitt3
        Ccitt4
        Lzw
    End Enum

    Public Class TiffExport
        Public Property CompressionScheme As CompressionScheme = CompressionScheme.Ccitt4
        Public Property Dpi As Integer = 200

        Public Sub Export(ByVal document As SectionDocument, ByVal filePath As String)
            Export(document, filePath, "")
        End Sub

        ''' <summary>Writes the pages in pageRange ("3", "1-4", "1,3"; empty for all) to one TIFF file.</summary>
        Public Sub Export(ByVal document As SectionDocument, ByVal filePath As String, ByVal pageRange As String)
            Using fs As New FileStream(filePath, FileMode.Create)
                Export(document, fs, pageRange)
            End Using
        End Sub

        Public Sub Export(ByVal document As SectionDocument, ByVal stream As Stream, ByVal pageRange As String)
            Dim pages = Range(pageRange, document.Pages.Count)
            Dim codec = ImageCodecInfo.GetImageEncoders().First(Function(c) c.MimeType = "image/tiff")
            Dim bitonal = CompressionScheme = CompressionScheme.Ccitt3 OrElse CompressionScheme = CompressionScheme.Ccitt4
            Dim comp = If(CompressionScheme = CompressionScheme.Ccitt4, EncoderValue.CompressionCCITT4, If(CompressionScheme = CompressionScheme.Ccitt3, EncoderValue.CompressionCCITT3,
                       If(CompressionScheme = CompressionScheme.Rle, EncoderValue.CompressionRle, If(CompressionScheme = CompressionScheme.Lzw, EncoderValue.CompressionLZW, EncoderValue.CompressionNone))))
            Dim first As Bitmap = Nothing
            Dim images As New List(Of Bitmap)
            Try
                For Each i In pages
                    Dim bmp = document.Pages(i).ToBitmap(Dpi, document.Pages.Count)
                    If bitonal Then
                        Dim mono = ToBitonal(bmp)
                        bmp.Dispose()
                        bmp = mono
                    End If
                    images.Add(bmp)
                Next
                If images.Count = 0 Then Return
                Dim ps As New EncoderParameters(2)
                ps.Param(0) = New EncoderParameter(Imaging.Encoder.Compression, CLng(comp))
                ps.Param(1) = New EncoderParameter(Imaging.Encoder.SaveFlag, CLng(EncoderValue.MultiFrame))
                first = images(0)
                first.Save(stream, codec, ps)
                For Each img In images.Skip(1)
                    ps.Param(1) = New EncoderParameter(Imaging.Encoder.SaveFlag, CLng(EncoderValue.FrameDimensionPage))
                    first.SaveAdd(img, ps)
                Next
                If images.Count > 1 Then
                    ps.Param(1) = New EncoderParameter(Imaging.Encoder.SaveFlag, CLng(EncoderValue.Flush))
                    first.SaveAdd(ps)
                End If
            Finally
                For Each img In images
                    img.Dispose()
                Next
            End Try
        End Sub

        Private Shared Function Range(ByVal text As String, ByVal count As Integer) As List(Of Integer)
            Dim result As New List(Of Integer)
            If String.IsNullOrWhiteSpace(text) Then Return Enumerable.Range(0, count).ToList()
            For Each part In text.Split(","c)
                Dim ends = part.Split("-"c)
                Dim a = CInt(Val(ends(0))), b = CInt(Val(ends(ends.Length - 1)))
                For p = a To b
                    If p >= 1 AndAlso p <= count Then result.Add(p - 1)
                Next
            Next
            Return result
        End Function

        Private Shared Function ToBitonal(ByVal src As Bitmap) As Bitmap
            Dim dst As New Bitmap(src.Width, src.Height, PixelFormat.Format1bppIndexed)
            dst.SetResolution(src.HorizontalResolution, src.VerticalResolution)
            Dim data = dst.LockBits(New Rectangle(0, 0, dst.Width, dst.Height), ImageLockMode.WriteOnly, PixelFormat.Format1bppIndexed)
            Dim srcData = src.LockBits(New Rectangle(0, 0, src.Width, src.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Try
                Dim row(data.Stride - 1) As Byte
                Dim pix(srcData.Stride - 1) As Byte
                For y = 0 To src.Height - 1
                    Runtime.InteropServices.Marshal.Copy(srcData.Scan0 + y * srcData.Stride, pix, 0, srcData.Stride)
                    Array.Clear(row, 0, row.Length)
                    For x = 0 To src.Width - 1
                        Dim lum = (CInt(pix(x * 4 + 2)) * 3 + CInt(pix(x * 4 + 1)) * 6 + CInt(pix(x * 4))) \ 10
                        If lum >= 128 Then row(x >> 3) = row(x >> 3) Or CByte(&H80 >> (x And 7))
                    Next
                    Runtime.InteropServices.Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, data.Stride)
                Next
            Finally
                dst.UnlockBits(data)
                src.UnlockBits(srcData)
            End Try
            Return dst
        End Function
    End Class

End Namespace
