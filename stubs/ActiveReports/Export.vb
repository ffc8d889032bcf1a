' Stand-in for the ActiveReports exports (GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport and
' Export.Image.Tiff.Section.TiffExport): each page is drawn as an image and written in the plainest
' form that opens: a PDF with one image per page, or a multi-page black and white TIFF.
Imports System.Drawing.Imaging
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

        ''' <summary>
        ''' Unlike the library's PdfExport, which writes a report's text and drawings as PDF
        ''' content, this stub turns each page into one JPEG at ImageResolution, so the file has no
        ''' selectable or searchable text and grows with the resolution.
        ''' </summary>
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
                Using bmp = page.ToBitmap(ImageResolution), ms As New MemoryStream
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

    ''' <summary>
    ''' Writes pages as a multi-page TIFF of black and white pages, uncompressed (the plainest form
    ''' every reader opens); CompressionScheme is kept as set.
    ''' </summary>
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
            Dim w As New BinaryWriter(stream)
            Dim start = stream.Position
            w.Write(New Byte() {&H49, &H49, 42, 0})
            Dim nextIfdAt = stream.Position
            w.Write(0)
            For Each i In Range(pageRange, document.Pages.Count)
                Dim rows As Byte()
                Dim width, height As Integer
                Using bmp = document.Pages(i).ToBitmap(Dpi)
                    width = bmp.Width : height = bmp.Height
                    rows = Bitonal(bmp)
                End Using
                Dim dataAt = stream.Position - start
                w.Write(rows)
                If (stream.Position - start) Mod 2 = 1 Then w.Write(CByte(0))
                Dim resAt = stream.Position - start
                w.Write(Dpi) : w.Write(1) : w.Write(Dpi) : w.Write(1)
                Dim ifdAt = stream.Position - start
                ' The previous directory (or the header) points at this page's directory.
                Dim here = stream.Position
                stream.Position = nextIfdAt
                w.Write(CInt(ifdAt))
                stream.Position = here
                ' Compression (tag 259) is always 1, meaning none, whatever CompressionScheme
                ' holds, while the library encodes the pages with the chosen scheme.
                Dim tags = New Integer(,) {{256, 4, width}, {257, 4, height}, {258, 3, 1}, {259, 3, 1}, {262, 3, 0}, {273, 4, CInt(dataAt)},
                                           {277, 3, 1}, {278, 4, height}, {279, 4, rows.Length}, {282, 5, CInt(resAt)}, {283, 5, CInt(resAt + 8)}, {296, 3, 2}}
                w.Write(CShort(tags.GetLength(0)))
                For k = 0 To tags.GetLength(0) - 1
                    w.Write(CShort(tags(k, 0))) : w.Write(CShort(tags(k, 1))) : w.Write(1)
                    If tags(k, 1) = 3 Then
                        w.Write(CShort(tags(k, 2))) : w.Write(CShort(0))
                    Else
                        w.Write(tags(k, 2))
                    End If
                Next
                nextIfdAt = stream.Position
                w.Write(0)
            Next
            w.Flush()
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

        ''' <summary>The page's rows at one bit a pixel, 1 for black (TIFF WhiteIsZero).</summary>
        Private Shared Function Bitonal(ByVal src As Bitmap) As Byte()
            Dim stride = (src.Width + 7) \ 8
            Dim result(stride * src.Height - 1) As Byte
            Dim data = src.LockBits(New Rectangle(0, 0, src.Width, src.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            Try
                Dim pix(data.Stride - 1) As Byte
                For y = 0 To src.Height - 1
                    Runtime.InteropServices.Marshal.Copy(data.Scan0 + y * data.Stride, pix, 0, data.Stride)
                    For x = 0 To src.Width - 1
                        Dim lum = (CInt(pix(x * 4 + 2)) * 3 + CInt(pix(x * 4 + 1)) * 6 + CInt(pix(x * 4))) \ 10
                        If lum < 128 Then result(y * stride + (x >> 3)) = result(y * stride + (x >> 3)) Or CByte(&H80 >> (x And 7))
                    Next
                Next
            Finally
                src.UnlockBits(data)
            End Try
            Return result
        End Function
    End Class

End Namespace
