' Stand-in for Atalasoft dotImage's PDF codec (Atalasoft.Imaging.Codec.Pdf). The encoder writes one page a image,
' the pixels Flate-compressed (1-bit grey for bitonal pages, fax compression included; RGB otherwise), sized by the
' image's resolution. The decoder reads PDFs whose pages are scanned images (Flate, DCT/JPEG or CCITT G4 image
' objects, taken in file order as pages); a PDF without such images (drawn text) has no reader here and is refused.
Imports System.IO.Compression
Imports Atalasoft.Imaging.Codec
Imports System.Text.RegularExpressions

Namespace Atalasoft.Imaging.Codec.Pdf

    Public Enum PdfCompressionType
        [Auto]
        CcittFax
        Deflate
        Jpeg
    End Enum

    Public Class PdfImage
        Public Sub New(image As AtalaImage, compression As PdfCompressionType)
            Me.Image = image
            Me.Compression = compression
        End Sub
        Public Property Image As AtalaImage
        Public Property Compression As PdfCompressionType
    End Class

    Public Class PdfImageCollection
        Inherits System.Collections.ObjectModel.Collection(Of PdfImage)
    End Class

    Public Class PdfEncoder
        Inherits ImageEncoder

        ''' <summary>
        ''' Each PdfImage's Compression is dropped in this stub, which passes only its image on.
        ''' Atalasoft's PdfEncoder compresses each page as its PdfImage asks, so a page asked for as
        ''' Jpeg or CcittFax is still written here as Flate data.
        ''' </summary>
        Public Overloads Sub Save(stream As Stream, images As PdfImageCollection, progress As ProgressEventHandler)
            Dim pages As New ImageCollection
            For Each p In images : pages.Add(p.Image) : Next
            Save(stream, pages, progress)
        End Sub

        ''' <summary>
        ''' The progress handler is never called in this stub, whereas Atalasoft's encoders report
        ''' saving progress through the handler they are given.
        ''' </summary>
        Public Overrides Sub Save(stream As Stream, images As ImageCollection, progress As ProgressEventHandler)
            Dim out As New MemoryStream()
            Dim offsets As New List(Of Long)
            Dim write = Sub(s As String)
                            Dim b = System.Text.Encoding.ASCII.GetBytes(s)
                            out.Write(b, 0, b.Length)
                        End Sub
            Dim beginObj = Sub(num As Integer)
                               While offsets.Count < num : offsets.Add(0) : End While
                               offsets(num - 1) = out.Position
                               write(num & " 0 obj" & vbLf)
                           End Sub
            write("%PDF-1.4" & vbLf)
            Dim n = images.Count
            beginObj(1) : write("<< /Type /Catalog /Pages 2 0 R >>" & vbLf & "endobj" & vbLf)
            beginObj(2)
            write("<< /Type /Pages /Count " & n & " /Kids [" & String.Join(" ", Enumerable.Range(0, n).Select(Function(i) (3 + i * 3) & " 0 R")) & "] >>" & vbLf & "endobj" & vbLf)
            For i = 0 To n - 1
                Dim img = images(i)
                Dim pageObj = 3 + i * 3, contentObj = pageObj + 1, imageObj = pageObj + 2
                Dim wPt = img.Width / Math.Max(1, img.Resolution.X) * 72, hPt = img.Height / Math.Max(1, img.Resolution.Y) * 72
                Dim inv = Globalization.CultureInfo.InvariantCulture
                beginObj(pageObj)
                write(String.Format(inv, "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0:0.##} {1:0.##}] /Resources << /XObject << /Im0 {2} 0 R >> >> /Contents {3} 0 R >>", wPt, hPt, imageObj, contentObj) & vbLf & "endobj" & vbLf)
                Dim content = System.Text.Encoding.ASCII.GetBytes(String.Format(inv, "q {0:0.##} 0 0 {1:0.##} 0 0 cm /Im0 Do Q", wPt, hPt))
                beginObj(contentObj)
                write("<< /Length " & content.Length & " >>" & vbLf & "stream" & vbLf) : out.Write(content, 0, content.Length) : write(vbLf & "endstream" & vbLf & "endobj" & vbLf)
                Dim bitonal = img.PixelFormat = PixelFormat.Pixel1bppIndexed
                Dim data = TiffWriter.Zlib(PagePixels(img, bitonal))
                beginObj(imageObj)
                write("<< /Type /XObject /Subtype /Image /Width " & img.Width & " /Height " & img.Height & If(bitonal, " /ColorSpace /DeviceGray /BitsPerComponent 1", " /ColorSpace /DeviceRGB /BitsPerComponent 8") &
                      " /Filter /FlateDecode /Length " & data.Length & " >>" & vbLf & "stream" & vbLf)
                out.Write(data, 0, data.Length)
                write(vbLf & "endstream" & vbLf & "endobj" & vbLf)
            Next
            Dim xref = out.Position
            write("xref" & vbLf & "0 " & (offsets.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For Each o In offsets : write(o.ToString("0000000000") & " 00000 n " & vbLf) : Next
            write("trailer" & vbLf & "<< /Size " & (offsets.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
            out.Position = 0
            out.CopyTo(stream)
        End Sub

        ''' <summary>Rows of the page: 1-bit grey (1 = white) or 8-bit RGB.</summary>
        Private Shared Function PagePixels(img As AtalaImage, bitonal As Boolean) As Byte()
            Dim w = img.Width, h = img.Height
            Dim px = AtalaImage.ToArgb(img.Bitmap)
            If bitonal Then
                Dim rowBytes = (w + 7) \ 8
                Dim result(rowBytes * h - 1) As Byte
                For y = 0 To h - 1
                    For x = 0 To w - 1
                        If AtalaImage.Luma(px(y * w + x)) >= 128 Then result(y * rowBytes + (x >> 3)) = result(y * rowBytes + (x >> 3)) Or CByte(&H80 >> (x And 7))
                    Next
                Next
                Return result
            End If
            Dim rgb(w * h * 3 - 1) As Byte
            For i = 0 To px.Length - 1
                rgb(i * 3) = CByte((px(i) >> 16) And 255) : rgb(i * 3 + 1) = CByte((px(i) >> 8) And 255) : rgb(i * 3 + 2) = CByte(px(i) And 255)
            Next
            Return rgb
        End Function
    End Class

    Public Class PdfDecoder
        Inherits ImageDecoder

        Public Overrides Function GetFrameCount(stream As Stream) As Integer
            Return PageImages(ReadAll(stream)).Count
        End Function

        Public Overrides Function Read(stream As Stream, frameIndex As Integer, progress As ProgressEventHandler) As AtalaImage
            Dim pages = PageImages(ReadAll(stream))
            If pages.Count = 0 Then Throw New NotSupportedException("The PDF holds no page images that can be read here.")
            Return New AtalaImage(Decode(pages(frameIndex)))
        End Function

        Private Shared Function ReadAll(stream As Stream) As Byte()
            Using ms As New MemoryStream()
                stream.CopyTo(ms)
                Return ms.ToArray()
            End Using
        End Function

        Private Class ImageObject
            Public Dict As String
            Public Data As Byte()
        End Class

        Private Shared Function PageImages(pdf As Byte()) As List(Of ImageObject)
            Dim text = System.Text.Encoding.GetEncoding(28591).GetString(pdf)
            Dim result As New List(Of ImageObject)
            For Each m As Match In Regex.Matches(text, "\d+\s+\d+\s+obj\s*(<<.*?>>)\s*stream\r?\n", RegexOptions.Singleline)
                Dim dict = m.Groups(1).Value
                If Not Regex.IsMatch(dict, "/Subtype\s*/Image") Then Continue For
                Dim start = m.Index + m.Length
                Dim length = -1
                Dim lm = Regex.Match(dict, "/Length\s+(\d+)(\s+\d+\s+R)?")
                If lm.Success AndAlso Not lm.Groups(2).Success Then length = Integer.Parse(lm.Groups(1).Value)
                If length < 0 OrElse start + length > pdf.Length Then length = text.IndexOf("endstream", start, StringComparison.Ordinal) - start
                Dim data(length - 1) As Byte
                Array.Copy(pdf, start, data, 0, length)
                result.Add(New ImageObject With {.Dict = dict, .Data = data})
            Next
            Return result
        End Function

        Private Shared Function Number(dict As String, key As String, fallback As Integer) As Integer
            Dim m = Regex.Match(dict, "/" & key & "\s+(-?\d+)")
            Return If(m.Success, Integer.Parse(m.Groups(1).Value), fallback)
        End Function

        Private Shared Function Decode(o As ImageObject) As Bitmap
            Dim w = Number(o.Dict, "Width", 0), h = Number(o.Dict, "Height", 0)
            If o.Dict.Contains("/DCTDecode") Then
                Using ms As New MemoryStream(o.Data), b As New Bitmap(ms)
                    Return AtalaImage.CopyOf(b)
                End Using
            ElseIf o.Dict.Contains("/CCITTFaxDecode") Then
                Using ms As New MemoryStream(FaxAsTiff(o.Data, w, h)), b As New Bitmap(ms)
                    Return AtalaImage.CopyOf(b)
                End Using
            ElseIf o.Dict.Contains("/FlateDecode") Then
                Dim raw As Byte()
                Using src As New MemoryStream(o.Data, 2, o.Data.Length - 2), z As New DeflateStream(src, CompressionMode.Decompress), ms As New MemoryStream()
                    z.CopyTo(ms)
                    raw = ms.ToArray()
                End Using
                Dim bits = Number(o.Dict, "BitsPerComponent", 8)
                Dim channels = If(o.Dict.Contains("/DeviceRGB"), 3, If(o.Dict.Contains("/DeviceCMYK"), 4, 1))
                Dim rowBytes = (w * channels * bits + 7) \ 8
                Dim px(w * h - 1) As Integer
                For y = 0 To h - 1
                    For x = 0 To w - 1
                        Dim at = y * rowBytes
                        Dim r, g, b As Integer
                        If bits = 1 Then
                            Dim v = If(at + (x >> 3) < raw.Length AndAlso (raw(at + (x >> 3)) And (&H80 >> (x And 7))) <> 0, 255, 0)
                            r = v : g = v : b = v
                        ElseIf channels = 1 Then
                            r = raw(at + x) : g = r : b = r
                        ElseIf channels = 3 Then
                            r = raw(at + x * 3) : g = raw(at + x * 3 + 1) : b = raw(at + x * 3 + 2)
                        Else
                            Dim k = raw(at + x * 4 + 3)
                            r = 255 - Math.Min(255, raw(at + x * 4) + k) : g = 255 - Math.Min(255, raw(at + x * 4 + 1) + k) : b = 255 - Math.Min(255, raw(at + x * 4 + 2) + k)
                        End If
                        px(y * w + x) = &HFF000000 Or (r << 16) Or (g << 8) Or b
                    Next
                Next
                Return AtalaImage.FromArgb(px, w, h)
            End If
            Throw New NotSupportedException("The PDF's page images are in a form that can't be read here.")
        End Function

        ''' <summary>Puts CCITT Group 4 data in a one-strip TIFF, which the framework's TIFF codec decodes.</summary>
        Private Shared Function FaxAsTiff(data As Byte(), w As Integer, h As Integer) As Byte()
            Dim entries = {({256, 4, w}), ({257, 4, h}), ({258, 3, 1}), ({259, 3, 4}), ({262, 3, 0}), ({273, 4, 8 + 2 + 9 * 12 + 4}), ({277, 3, 1}), ({278, 4, h}), ({279, 4, data.Length})}
            Using ms As New MemoryStream(), bw As New BinaryWriter(ms)
                bw.Write(New Byte() {73, 73, 42, 0}) : bw.Write(8)
                bw.Write(CShort(entries.Length))
                For Each e In entries
                    bw.Write(CShort(e(0))) : bw.Write(CShort(e(1))) : bw.Write(1)
                    If e(1) = 3 Then bw.Write(CShort(e(2))) : bw.Write(CShort(0)) Else bw.Write(e(2))
                Next
                bw.Write(0)
                bw.Write(data)
                Return ms.ToArray()
            End Using
        End Function
    End Class

End Namespace
