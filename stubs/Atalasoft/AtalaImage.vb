' Stand-in for Atalasoft dotImage's core image types (Atalasoft.Imaging): AtalaImage wraps a System.Drawing bitmap;
' pixel formats carry the GDI+ values, resolution is the bitmap's own.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Atalasoft.Imaging

    Public Enum PixelFormat
        Pixel1bppIndexed = 196865
        Pixel4bppIndexed = 197634
        Pixel8bppIndexed = 198659
        Pixel8bppGrayscale = 198660
        Pixel24bppBgr = 137224
        Pixel32bppBgr = 139273
        Pixel32bppBgra = 2498570
    End Enum

    ''' <summary>Same values as <see cref="PixelFormat"/>, under the second name the callers use.</summary>
    Public Enum ImagePixelFormat
        Pixel1bppIndexed = 196865
    End Enum

    Public Enum ResolutionUnit
        Undefined = 0
        DotsPerInch = 1
        DotsPerCentimeter = 2
    End Enum

    Public Structure Dpi
        Public Sub New(x As Double, y As Double, units As ResolutionUnit)
            Me.X = x
            Me.Y = y
            Me.Units = units
        End Sub
        Public Property X As Double
        Public Property Y As Double
        Public Property Units As ResolutionUnit
    End Structure

    Public Delegate Sub ProgressEventHandler(sender As Object, e As EventArgs)

    ''' <summary>The colour table of an indexed image; changes are written back to the bitmap.</summary>
    Public Class Palette
        Private ReadOnly _owner As Bitmap
        Friend Sub New(owner As Bitmap)
            _owner = owner
        End Sub
        Public ReadOnly Property Colors As Integer
            Get
                Return _owner.Palette.Entries.Length
            End Get
        End Property
        Public Function GetEntry(index As Integer) As Color
            Return _owner.Palette.Entries(index)
        End Function
        Public Sub SetEntry(index As Integer, value As Color)
            Dim p As ColorPalette = _owner.Palette
            p.Entries(index) = value
            _owner.Palette = p
        End Sub
    End Class

    Public Class AtalaImage
        Implements IDisposable

        Private _bitmap As Bitmap

        Public Sub New(fileName As String)
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                _bitmap = LoadFrame(fs, 0)
            End Using
        End Sub

        Public Sub New(stream As Stream)
            _bitmap = LoadFrame(stream, 0)
        End Sub

        Public Sub New(width As Integer, height As Integer, pixelFormat As PixelFormat)
            Me.New(width, height, pixelFormat, Color.White)
        End Sub

        Public Sub New(width As Integer, height As Integer, pixelFormat As PixelFormat, backColor As Color)
            Dim b As New Bitmap(Math.Max(1, width), Math.Max(1, height), Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(b)
                g.Clear(backColor)
            End Using
            _bitmap = b
            If pixelFormat <> PixelFormat.Pixel32bppBgra Then _bitmap = Convert(b, pixelFormat) : b.Dispose()
        End Sub

        Friend Sub New(bitmap As Bitmap)
            _bitmap = bitmap
        End Sub

        ''' <summary>Reads one frame of an image stream into a bitmap that no longer needs the stream.</summary>
        Friend Shared Function LoadFrame(stream As Stream, frame As Integer) As Bitmap
            Dim bytes As Byte()
            Using ms As New MemoryStream()
                stream.CopyTo(ms)
                bytes = ms.ToArray()
            End Using
            Dim result As Bitmap
            Using ms As New MemoryStream(bytes), src As Image = Image.FromStream(ms)
                If frame > 0 Then src.SelectActiveFrame(FrameDimension.Page, frame)
                result = CopyOf(CType(src, Bitmap))
            End Using
            ' A bitonal TIFF page comes back from the framework in colour; it is made 1-bit again.
            Dim pages = Metadata.TiffStructure.ReadDirectories(bytes)
            If frame < pages.Count AndAlso result.PixelFormat <> Global.System.Drawing.Imaging.PixelFormat.Format1bppIndexed Then
                Dim bits = pages(frame).FirstOrDefault(Function(t) t.ID = Metadata.TiffTagID.BitsPerSample)
                If bits IsNot Nothing AndAlso TypeOf bits.Data Is Integer AndAlso CInt(bits.Data) = 1 Then
                    Dim bitonal = Convert(result, PixelFormat.Pixel1bppIndexed)
                    result.Dispose()
                    result = bitonal
                End If
            End If
            Return result
        End Function

        Friend Shared Function CopyOf(src As Bitmap) As Bitmap
            Dim copy As Bitmap
            If IsIndexed(src.PixelFormat) Then
                copy = src.Clone(New Rectangle(0, 0, src.Width, src.Height), src.PixelFormat)
            Else
                copy = New Bitmap(src.Width, src.Height, Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                Using g = Graphics.FromImage(copy)
                    g.DrawImage(src, New Rectangle(0, 0, src.Width, src.Height))
                End Using
            End If
            copy.SetResolution(If(src.HorizontalResolution > 0, src.HorizontalResolution, 96), If(src.VerticalResolution > 0, src.VerticalResolution, 96))
            Return copy
        End Function

        Friend Shared Function IsIndexed(f As Global.System.Drawing.Imaging.PixelFormat) As Boolean
            Return (f And Global.System.Drawing.Imaging.PixelFormat.Indexed) <> 0
        End Function

        Public Shared Function FromBitmap(bitmap As Image) As AtalaImage
            Return New AtalaImage(CopyOf(CType(bitmap, Bitmap)))
        End Function

        Public Function ToBitmap() As Bitmap
            Return CopyOf(_bitmap)
        End Function

        ''' <summary>The bitmap itself (for drawing and the commands).</summary>
        Friend Property Bitmap As Bitmap
            Get
                Return _bitmap
            End Get
            Set(value As Bitmap)
                _bitmap = value
            End Set
        End Property

        Public ReadOnly Property Width As Integer
            Get
                Return _bitmap.Width
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return _bitmap.Height
            End Get
        End Property

        Public ReadOnly Property Size As Size
            Get
                Return _bitmap.Size
            End Get
        End Property

        Public ReadOnly Property PixelFormat As PixelFormat
            Get
                Select Case _bitmap.PixelFormat
                    Case Global.System.Drawing.Imaging.PixelFormat.Format1bppIndexed : Return PixelFormat.Pixel1bppIndexed
                    Case Global.System.Drawing.Imaging.PixelFormat.Format4bppIndexed : Return PixelFormat.Pixel4bppIndexed
                    Case Global.System.Drawing.Imaging.PixelFormat.Format8bppIndexed : Return If(IsGrayPalette(), PixelFormat.Pixel8bppGrayscale, PixelFormat.Pixel8bppIndexed)
                    Case Global.System.Drawing.Imaging.PixelFormat.Format24bppRgb : Return PixelFormat.Pixel24bppBgr
                    Case Global.System.Drawing.Imaging.PixelFormat.Format32bppRgb : Return PixelFormat.Pixel32bppBgr
                    ' Every other GDI+ format, such as 16-bit grey, 48-bit or 64-bit colour or
                    ' premultiplied ARGB, reports as Pixel32bppBgra here, whereas Atalasoft's own
                    ' enum has separate members for those depths.
                    Case Else : Return PixelFormat.Pixel32bppBgra
                End Select
            End Get
        End Property

        Private Function IsGrayPalette() As Boolean
            Dim e = _bitmap.Palette.Entries
            Return e.Length = 256 AndAlso e.All(Function(c) c.R = c.G AndAlso c.G = c.B)
        End Function

        Public ReadOnly Property Palette As Palette
            Get
                Return If(IsIndexed(_bitmap.PixelFormat), New Palette(_bitmap), Nothing)
            End Get
        End Property

        Public Property Resolution As Dpi
            Get
                Return New Dpi(_bitmap.HorizontalResolution, _bitmap.VerticalResolution, ResolutionUnit.DotsPerInch)
            End Get
            Set(value As Dpi)
                Dim f As Double = If(value.Units = ResolutionUnit.DotsPerCentimeter, 2.54, 1.0)
                _bitmap.SetResolution(CSng(value.X * f), CSng(value.Y * f))
            End Set
        End Property

        Public Function Clone() As AtalaImage
            Return New AtalaImage(CopyOf(_bitmap))
        End Function

        Public Function GetChangedPixelFormat(pixelFormat As PixelFormat) As AtalaImage
            Return New AtalaImage(Convert(_bitmap, pixelFormat))
        End Function

        ''' <summary>Converts to the format asked: 1-bit by a mid-grey threshold (white first in the palette, ink bits set), 8-bit grey, or 24/32-bit colour.</summary>
        Friend Shared Function Convert(src As Bitmap, pixelFormat As PixelFormat) As Bitmap
            Dim w = src.Width, h = src.Height
            Dim argb = ToArgb(src)
            Dim result As Bitmap
            Select Case pixelFormat
                Case PixelFormat.Pixel1bppIndexed
                    result = New Bitmap(w, h, Global.System.Drawing.Imaging.PixelFormat.Format1bppIndexed)
                    Dim pal = result.Palette
                    pal.Entries(0) = Color.White : pal.Entries(1) = Color.Black
                    result.Palette = pal
                    Dim data = result.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, result.PixelFormat)
                    Dim row(data.Stride - 1) As Byte
                    For y = 0 To h - 1
                        Array.Clear(row, 0, row.Length)
                        For x = 0 To w - 1
                            If Luma(argb(y * w + x)) < 128 Then row(x >> 3) = row(x >> 3) Or CByte(&H80 >> (x And 7))
                        Next
                        Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, row.Length)
                    Next
                    result.UnlockBits(data)
                ' A request for Pixel8bppIndexed also gives 256 grey levels taken from the luma,
                ' so colour is dropped here, whereas Atalasoft keeps colour in an 8-bit indexed
                ' image.
                Case PixelFormat.Pixel8bppGrayscale, PixelFormat.Pixel8bppIndexed
                    result = New Bitmap(w, h, Global.System.Drawing.Imaging.PixelFormat.Format8bppIndexed)
                    Dim pal = result.Palette
                    For i = 0 To 255 : pal.Entries(i) = Color.FromArgb(i, i, i) : Next
                    result.Palette = pal
                    Dim data = result.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, result.PixelFormat)
                    Dim row(data.Stride - 1) As Byte
                    For y = 0 To h - 1
                        For x = 0 To w - 1 : row(x) = CByte(Luma(argb(y * w + x))) : Next
                        Marshal.Copy(row, 0, data.Scan0 + y * data.Stride, row.Length)
                    Next
                    result.UnlockBits(data)
                Case Else
                    ' Any other format asked for, Pixel4bppIndexed and Pixel32bppBgr included,
                    ' becomes 32-bit ARGB, which the PixelFormat property then reports as
                    ' Pixel32bppBgra, unlike Atalasoft, which returns an image in the format asked
                    ' for.
                    Dim f = If(pixelFormat = PixelFormat.Pixel24bppBgr, Global.System.Drawing.Imaging.PixelFormat.Format24bppRgb, Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                    result = New Bitmap(w, h, f)
                    Using g = Graphics.FromImage(result)
                        g.DrawImage(src, New Rectangle(0, 0, w, h))
                    End Using
            End Select
            result.SetResolution(src.HorizontalResolution, src.VerticalResolution)
            Return result
        End Function

        Friend Shared Function Luma(c As Integer) As Integer
            Dim a = (c >> 24) And 255, r = (c >> 16) And 255, g = (c >> 8) And 255, b = c And 255
            Dim l = (r * 299 + g * 587 + b * 114) \ 1000
            Return (l * a + 255 * (255 - a)) \ 255
        End Function

        ''' <summary>The pixels as 32-bit ARGB values, row by row.</summary>
        Friend Shared Function ToArgb(src As Bitmap) As Integer()
            Dim w = src.Width, h = src.Height
            Using tmp As New Bitmap(w, h, Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                Using g = Graphics.FromImage(tmp)
                    g.Clear(Color.White)
                    g.DrawImage(src, New Rectangle(0, 0, w, h))
                End Using
                Dim data = tmp.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                Dim px(w * h - 1) As Integer
                For y = 0 To h - 1
                    Marshal.Copy(data.Scan0 + y * data.Stride, px, y * w, w)
                Next
                tmp.UnlockBits(data)
                Return px
            End Using
        End Function

        Friend Shared Function FromArgb(px As Integer(), w As Integer, h As Integer) As Bitmap
            Dim b As New Bitmap(w, h, Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim data = b.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, b.PixelFormat)
            For y = 0 To h - 1
                Marshal.Copy(px, y * w, data.Scan0 + y * data.Stride, w)
            Next
            b.UnlockBits(data)
            Return b
        End Function

        Public Sub Save(fileName As String, encoder As Codec.ImageEncoder, progress As ProgressEventHandler)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Save(fs, encoder, progress)
            End Using
        End Sub

        Public Sub Save(stream As Stream, encoder As Codec.ImageEncoder, progress As ProgressEventHandler)
            ' The progress handler is passed to the encoder, but the TIFF encoder in these stubs
            ' never calls it, whereas Atalasoft reports save progress through it.
            encoder.Save(stream, Me, progress)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _bitmap IsNot Nothing Then _bitmap.Dispose()
            _bitmap = Nothing
        End Sub
    End Class

    ''' <summary>A list of pages.</summary>
    Public Class ImageCollection
        Inherits System.Collections.ObjectModel.Collection(Of AtalaImage)
        Implements IDisposable

        ''' <summary>The list emptied: a viewer over it then shows no page.</summary>
        Friend Event Cleared As EventHandler

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Cleared(Me, EventArgs.Empty)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each img In Me
                If img IsNot Nothing Then img.Dispose()
            Next
            Clear()
        End Sub
    End Class

End Namespace
