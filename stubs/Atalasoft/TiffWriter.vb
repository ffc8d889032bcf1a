' Part of the Atalasoft stand-in: the TIFF writer behind TiffEncoder (the framework's TIFF encoder here writes
' neither 1-bit nor multi-page files). Pages are written as one strip each: bitonal pages with CCITT Group 4
' (T.6) or Modified Huffman (T.4 one-dimensional) coding, ink as 1 (WhiteIsZero), or Deflate when that is asked
' for; other pages as 8-bit RGB with Deflate.
Imports System.IO.Compression

Namespace Atalasoft.Imaging.Codec

    Friend Module TiffWriter

        ''' <summary>Writes the pages as a little-endian TIFF.</summary>
        Public Function Write(pages As IList(Of AtalaImage), compression As TiffCompression) As Byte()
            Dim out As New List(Of Byte) From {73, 73, 42, 0, 0, 0, 0, 0}
            Dim linkAt = 4
            For Each page In pages
                Dim w = page.Width, h = page.Height
                Dim bitonal = page.PixelFormat = PixelFormat.Pixel1bppIndexed
                Dim code As Integer, data As Byte()
                If bitonal Then
                    Dim ink = InkRows(page)
                    Select Case compression
                        Case TiffCompression.Group4FaxEncoding
                            code = 4 : data = Fax.EncodeG4(ink, w)
                        Case TiffCompression.Modified
                            code = 2 : data = Fax.EncodeMH(ink, w)
                        Case Else
                            code = 8 : data = Zlib(Pack(ink, w))
                    End Select
                Else
                    Dim px = AtalaImage.ToArgb(page.Bitmap)
                    Dim rgb(px.Length * 3 - 1) As Byte
                    For i = 0 To px.Length - 1
                        rgb(i * 3) = CByte((px(i) >> 16) And 255) : rgb(i * 3 + 1) = CByte((px(i) >> 8) And 255) : rgb(i * 3 + 2) = CByte(px(i) And 255)
                    Next
                    code = 8 : data = Zlib(rgb)
                End If
                Dim dataAt = Align(out)
                out.AddRange(data)
                Dim bitsAt = Align(out)
                If Not bitonal Then Put16(out, 8) : Put16(out, 8) : Put16(out, 8)
                Dim resAt = Align(out)
                Put32(out, CLng(Math.Round(page.Resolution.X * 100))) : Put32(out, 100)
                Put32(out, CLng(Math.Round(page.Resolution.Y * 100))) : Put32(out, 100)
                Dim entries As New List(Of Long())
                entries.Add({256, 4, 1, w})
                entries.Add({257, 4, 1, h})
                entries.Add(If(bitonal, New Long() {258, 3, 1, 1}, New Long() {258, 3, 3, bitsAt}))
                entries.Add({259, 3, 1, code})
                entries.Add({262, 3, 1, If(bitonal, 0, 2)})
                entries.Add({273, 4, 1, dataAt})
                entries.Add({277, 3, 1, If(bitonal, 1, 3)})
                entries.Add({278, 4, 1, h})
                entries.Add({279, 4, 1, data.Length})
                entries.Add({282, 5, 1, resAt})
                entries.Add({283, 5, 1, resAt + 8})
                entries.Add({284, 3, 1, 1})
                entries.Add({296, 3, 1, 2})
                Dim ifdAt = Align(out)
                Dim link = BitConverter.GetBytes(ifdAt)
                For k = 0 To 3 : out(linkAt + k) = link(k) : Next
                Put16(out, entries.Count)
                For Each e In entries
                    Put16(out, CInt(e(0))) : Put16(out, CInt(e(1))) : Put32(out, e(2))
                    If e(1) = 3 AndAlso e(2) = 1 Then Put16(out, CInt(e(3))) : Put16(out, 0) Else Put32(out, e(3))
                Next
                linkAt = out.Count
                Put32(out, 0)
            Next
            Return out.ToArray()
        End Function

        Private Function Align(out As List(Of Byte)) As Integer
            If out.Count Mod 2 = 1 Then out.Add(0)
            Return out.Count
        End Function

        Private Sub Put16(out As List(Of Byte), v As Integer)
            out.Add(CByte(v And 255)) : out.Add(CByte((v >> 8) And 255))
        End Sub

        Private Sub Put32(out As List(Of Byte), v As Long)
            Put16(out, CInt(v And &HFFFF)) : Put16(out, CInt((v >> 16) And &HFFFF))
        End Sub

        ''' <summary>Per row, True where the pixel is ink (dark).</summary>
        Private Function InkRows(page As AtalaImage) As Boolean()()
            Dim w = page.Width, h = page.Height
            Dim px = AtalaImage.ToArgb(page.Bitmap)
            Dim rows(h - 1)() As Boolean
            For y = 0 To h - 1
                Dim r(w - 1) As Boolean
                For x = 0 To w - 1 : r(x) = AtalaImage.Luma(px(y * w + x)) < 128 : Next
                rows(y) = r
            Next
            Return rows
        End Function

        Private Function Pack(rows As Boolean()(), w As Integer) As Byte()
            Dim rowBytes = (w + 7) \ 8
            Dim result(rowBytes * rows.Length - 1) As Byte
            For y = 0 To rows.Length - 1
                For x = 0 To w - 1
                    If rows(y)(x) Then result(y * rowBytes + (x >> 3)) = result(y * rowBytes + (x >> 3)) Or CByte(&H80 >> (x And 7))
                Next
            Next
            Return result
        End Function

        ''' <summary>A zlib stream (deflate with header and Adler-32), as TIFF and PDF Flate data are.</summary>
        Friend Function Zlib(data As Byte()) As Byte()
            Using ms As New MemoryStream()
                ms.WriteByte(&H78) : ms.WriteByte(&H9C)
                Using z As New DeflateStream(ms, CompressionLevel.Optimal, True)
                    z.Write(data, 0, data.Length)
                End Using
                Dim a As Long = 1, b As Long = 0
                For Each d In data
                    a = (a + d) Mod 65521 : b = (b + a) Mod 65521
                Next
                Dim adler = (b << 16) Or a
                For shift = 24 To 0 Step -8 : ms.WriteByte(CByte((adler >> shift) And 255)) : Next
                Return ms.ToArray()
            End Using
        End Function
    End Module

    ''' <summary>CCITT fax coding (ITU-T T.4 Modified Huffman runs and T.6 two-dimensional coding).</summary>
    Friend Module Fax
        Private ReadOnly WhiteTerm As String() = {"00110101", "000111", "0111", "1000", "1011", "1100", "1110", "1111", "10011", "10100", "00111", "01000", "001000", "000011", "110100", "110101",
            "101010", "101011", "0100111", "0001100", "0001000", "0010111", "0000011", "0000100", "0101000", "0101011", "0010011", "0100100", "0011000", "00000010", "00000011", "00011010",
            "00011011", "00010010", "00010011", "00010100", "00010101", "00010110", "00010111", "00101000", "00101001", "00101010", "00101011", "00101100", "00101101", "00000100", "00000101", "00001010",
            "00001011", "01010010", "01010011", "01010100", "01010101", "00100100", "00100101", "01011000", "01011001", "01011010", "01011011", "01001010", "01001011", "00110010", "00110011", "00110100"}
        Private ReadOnly WhiteMakeup As String() = {"11011", "10010", "010111", "0110111", "00110110", "00110111", "01100100", "01100101", "01101000", "01100111", "011001100", "011001101", "011010010", "011010011",
            "011010100", "011010101", "011010110", "011010111", "011011000", "011011001", "011011010", "011011011", "010011000", "010011001", "010011010", "011000", "010011011"}
        Private ReadOnly BlackTerm As String() = {"0000110111", "010", "11", "10", "011", "0011", "0010", "00011", "000101", "000100", "0000100", "0000101", "0000111", "00000100", "00000111", "000011000",
            "0000010111", "0000011000", "0000001000", "00001100111", "00001101000", "00001101100", "00000110111", "00000101000", "00000010111", "00000011000", "000011001010", "000011001011", "000011001100", "000011001101", "000001101000", "000001101001",
            "000001101010", "000001101011", "000011010010", "000011010011", "000011010100", "000011010101", "000011010110", "000011010111", "000001101100", "000001101101", "000011011010", "000011011011", "000001010100", "000001010101", "000001010110", "000001010111",
            "000001100100", "000001100101", "000001010010", "000001010011", "000000100100", "000000110111", "000000111000", "000000100111", "000000101000", "000001011000", "000001011001", "000000101011", "000000101100", "000001011010", "000001100110", "000001100111"}
        Private ReadOnly BlackMakeup As String() = {"0000001111", "000011001000", "000011001001", "000001011011", "000000110011", "000000110100", "000000110101", "0000001101100", "0000001101101", "0000001001010", "0000001001011", "0000001001100", "0000001001101", "0000001110010",
            "0000001110011", "0000001110100", "0000001110101", "0000001110110", "0000001110111", "0000001010010", "0000001010011", "0000001010100", "0000001010101", "0000001011010", "0000001011011", "0000001100100", "0000001100101"}
        Private ReadOnly ExtMakeup As String() = {"00000001000", "00000001100", "00000001101", "000000010010", "000000010011", "000000010100", "000000010101", "000000010110", "000000010111", "000000011100", "000000011101", "000000011110", "000000011111"}
        Private ReadOnly Vertical As String() = {"0000011", "000011", "011", "1", "010", "000010", "0000010"}

        Private Class BitWriter
            Public ReadOnly Bytes As New List(Of Byte)
            Private _acc As Integer, _n As Integer
            Public Sub Put(code As String)
                For Each c In code
                    _acc = (_acc << 1) Or If(c = "1"c, 1, 0) : _n += 1
                    If _n = 8 Then Bytes.Add(CByte(_acc)) : _acc = 0 : _n = 0
                Next
            End Sub
            Public Sub Flush()
                If _n > 0 Then Bytes.Add(CByte(_acc << (8 - _n))) : _acc = 0 : _n = 0
            End Sub
        End Class

        Private Sub PutRun(bw As BitWriter, run As Integer, black As Boolean)
            While run >= 2560
                bw.Put(ExtMakeup(12)) : run -= 2560
            End While
            If run >= 1792 Then
                bw.Put(ExtMakeup((run \ 64) - 28)) : run = run Mod 64
            ElseIf run >= 64 Then
                bw.Put(If(black, BlackMakeup, WhiteMakeup)((run \ 64) - 1)) : run = run Mod 64
            End If
            bw.Put(If(black, BlackTerm, WhiteTerm)(run))
        End Sub

        ''' <summary>First position at or after start whose colour is not the given one (width if none).</summary>
        Private Function FindDiff(row As Boolean(), start As Integer, width As Integer, color As Boolean) As Integer
            Dim i = start
            While i < width AndAlso row(i) = color : i += 1 : End While
            Return i
        End Function

        Private Function Pixel(row As Boolean(), i As Integer, width As Integer) As Boolean
            Return i < width AndAlso row(i)
        End Function

        Public Function EncodeMH(rows As Boolean()(), width As Integer) As Byte()
            Dim bw As New BitWriter
            For Each row In rows
                Dim pos = 0, black = False
                While pos < width
                    Dim nextPos = FindDiff(row, pos, width, black)
                    PutRun(bw, nextPos - pos, black)
                    pos = nextPos : black = Not black
                End While
                If width = 0 Then PutRun(bw, 0, False)
                bw.Flush()
            Next
            Return bw.Bytes.ToArray()
        End Function

        Public Function EncodeG4(rows As Boolean()(), width As Integer) As Byte()
            Dim bw As New BitWriter
            Dim ref(width - 1) As Boolean
            For Each row In rows
                Dim a0 = 0
                Dim a1 = If(Pixel(row, 0, width), 0, FindDiff(row, 0, width, False))
                Dim b1 = If(Pixel(ref, 0, width), 0, FindDiff(ref, 0, width, False))
                Do
                    Dim b2 = If(b1 >= width, width, FindDiff(ref, b1, width, Pixel(ref, b1, width)))
                    If b2 >= a1 Then
                        Dim d = b1 - a1
                        If d < -3 OrElse d > 3 Then
                            Dim a2 = If(a1 >= width, width, FindDiff(row, a1, width, Pixel(row, a1, width)))
                            bw.Put("001")
                            Dim firstBlack = Not (a0 + a1 = 0 OrElse Not Pixel(row, a0, width))
                            PutRun(bw, a1 - a0, firstBlack)
                            PutRun(bw, a2 - a1, Not firstBlack)
                            a0 = a2
                        Else
                            bw.Put(Vertical(d + 3))
                            a0 = a1
                        End If
                    Else
                        bw.Put("0001")
                        a0 = b2
                    End If
                    If a0 >= width Then Exit Do
                    Dim c = Pixel(row, a0, width)
                    a1 = FindDiff(row, a0, width, c)
                    b1 = FindDiff(ref, a0, width, Not c)
                    b1 = FindDiff(ref, b1, width, c)
                Loop
                ref = row
            Next
            bw.Put("000000000001000000000001")
            bw.Flush()
            Return bw.Bytes.ToArray()
        End Function
    End Module

End Namespace
