' Stand-in for Atalasoft dotImage's image commands (Atalasoft.Imaging.ImageProcessing): each does its work on the
' bitmap. Commands that keep the page size (invert, overlay) change the image they are given and hand it back;
' the others (crop, resample, deskew, morphology) give a new image. Deskew measures the skew by a projection
' profile of the dark pixels (within 10 degrees) and rotates by it.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Namespace Atalasoft.Imaging.ImageProcessing

    Public Class ImageResults
        Public Sub New(image As AtalaImage, isSource As Boolean)
            Me.Image = image
            Me.IsImageSourceImage = isSource
        End Sub
        Public ReadOnly Property Image As AtalaImage
        Public ReadOnly Property IsImageSourceImage As Boolean
    End Class

    Public MustInherit Class ImageCommand
        Public MustOverride Function Apply(image As AtalaImage) As ImageResults

        ''' <summary>Draws on the image; an indexed image is drawn on in colour and brought back to its own format.</summary>
        Friend Shared Sub DrawOn(image As AtalaImage, draw As Action(Of Graphics))
            Dim src = image.Bitmap
            Dim format = image.PixelFormat
            Dim target = If(AtalaImage.IsIndexed(src.PixelFormat), AtalaImage.Convert(src, PixelFormat.Pixel32bppBgra), src)
            Using g = Graphics.FromImage(target)
                draw(g)
            End Using
            If target IsNot src Then
                image.Bitmap = AtalaImage.Convert(target, format)
                target.Dispose()
                src.Dispose()
            End If
        End Sub

        Friend Shared Function NewImage(src As AtalaImage, pixels As Bitmap) As AtalaImage
            pixels.SetResolution(src.Bitmap.HorizontalResolution, src.Bitmap.VerticalResolution)
            Dim result As New AtalaImage(pixels)
            If src.PixelFormat <> PixelFormat.Pixel32bppBgra AndAlso src.PixelFormat <> result.PixelFormat Then
                result = New AtalaImage(AtalaImage.Convert(pixels, src.PixelFormat))
                pixels.Dispose()
            End If
            Return result
        End Function
    End Class

    Public Class CropCommand
        Inherits ImageCommand

        Public Property CropRect As Rectangle

        Public Overrides Function Apply(image As AtalaImage) As ImageResults
            Dim r = Rectangle.Intersect(CropRect, New Rectangle(Point.Empty, image.Size))
            Dim b As New Bitmap(Math.Max(1, r.Width), Math.Max(1, r.Height), Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(b)
                g.DrawImage(image.Bitmap, New Rectangle(0, 0, r.Width, r.Height), r, GraphicsUnit.Pixel)
            End Using
            Return New ImageResults(NewImage(image, b), False)
        End Function
    End Class

    Public Class ResampleCommand
        Inherits ImageCommand

        Public Sub New(size As Size)
            Me.DestSize = size
        End Sub

        Public Property DestSize As Size

        Public Overrides Function Apply(image As AtalaImage) As ImageResults
            Dim b As New Bitmap(Math.Max(1, DestSize.Width), Math.Max(1, DestSize.Height), Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(b)
                ' Interpolation is fixed to high-quality bicubic in this stub, while the library's
                ' ResampleCommand lets the caller choose the resampling method.
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.DrawImage(image.Bitmap, New Rectangle(0, 0, b.Width, b.Height))
            End Using
            Return New ImageResults(NewImage(image, b), False)
        End Function
    End Class

    ''' <summary>Draws one image over another at Position; pixels of the transparent colour are left out.</summary>
    Public Class OverlayCommand
        Inherits ImageCommand

        Public Sub New(overlay As AtalaImage, position As Point)
            Me.Overlay = overlay
            Me.Position = position
        End Sub

        Public Sub New(overlay As AtalaImage, position As Point, transparentColor As Color)
            Me.New(overlay, position)
            Me.TransparentColor = transparentColor
            _hasTransparent = True
        End Sub

        Private ReadOnly _hasTransparent As Boolean
        Public Property Overlay As AtalaImage
        Public Property Position As Point
        Public Property TransparentColor As Color

        Public Overrides Function Apply(image As AtalaImage) As ImageResults
            DrawOn(image, Sub(g)
                              Using attrs As New Global.System.Drawing.Imaging.ImageAttributes()
                                  If _hasTransparent Then attrs.SetColorKey(TransparentColor, TransparentColor)
                                  g.DrawImage(Overlay.Bitmap, New Rectangle(Position, Overlay.Size), 0, 0, Overlay.Width, Overlay.Height, GraphicsUnit.Pixel, attrs)
                              End Using
                          End Sub)
            Return New ImageResults(image, True)
        End Function
    End Class

End Namespace

Namespace Atalasoft.Imaging.ImageProcessing.Channels

    ''' <summary>Inverts the pixels in place (for an indexed image, the index bits, so the palette stays as it is).</summary>
    Public Class InvertCommand
        Inherits ImageCommand

        Public Overrides Function Apply(image As AtalaImage) As ImageResults
            Dim b = image.Bitmap
            If AtalaImage.IsIndexed(b.PixelFormat) Then
                Dim data = b.LockBits(New Rectangle(Point.Empty, b.Size), Global.System.Drawing.Imaging.ImageLockMode.ReadWrite, b.PixelFormat)
                Dim bytes(data.Stride * b.Height - 1) As Byte
                Marshal.Copy(data.Scan0, bytes, 0, bytes.Length)
                Const mask As Integer = 255
                For i = 0 To bytes.Length - 1 : bytes(i) = CByte(bytes(i) Xor mask) : Next
                Marshal.Copy(bytes, 0, data.Scan0, bytes.Length)
                b.UnlockBits(data)
            Else
                Dim px = AtalaImage.ToArgb(b)
                For i = 0 To px.Length - 1 : px(i) = px(i) Xor &HFFFFFF : Next
                image.Bitmap = AtalaImage.FromArgb(px, b.Width, b.Height)
                image.Bitmap.SetResolution(b.HorizontalResolution, b.VerticalResolution)
                b.Dispose()
            End If
            Return New ImageResults(image, True)
        End Function
    End Class

End Namespace

Namespace Atalasoft.Imaging.ImageProcessing.Document

    Public Enum MorphoDocumentMode
        Dilate
        Erode
    End Enum

    ''' <summary>Grows (Dilate) or thins (Erode) the dark strokes of a page by one pixel (3x3 neighbourhood).</summary>
    Public Class MorphoDocumentCommand
        Inherits ImageCommand

        Public Sub New(mode As MorphoDocumentMode)
            Me.Mode = mode
        End Sub

        Public Property Mode As MorphoDocumentMode

        Public Overrides Function Apply(image As AtalaImage) As ImageResults
            Dim w = image.Width, h = image.Height
            Dim px = AtalaImage.ToArgb(image.Bitmap)
            Dim result(px.Length - 1) As Integer
            For y = 0 To h - 1
                For x = 0 To w - 1
                    Dim pick = px(y * w + x)
                    Dim pickLuma = AtalaImage.Luma(pick)
                    For dy = -1 To 1
                        For dx = -1 To 1
                            Dim xx = x + dx, yy = y + dy
                            If xx < 0 OrElse yy < 0 OrElse xx >= w OrElse yy >= h Then Continue For
                            Dim c = px(yy * w + xx), l = AtalaImage.Luma(c)
                            If (Mode = MorphoDocumentMode.Dilate AndAlso l < pickLuma) OrElse (Mode = MorphoDocumentMode.Erode AndAlso l > pickLuma) Then pick = c : pickLuma = l
                        Next
                    Next
                    result(y * w + x) = pick
                Next
            Next
            Return New ImageResults(NewImage(image, AtalaImage.FromArgb(result, w, h)), False)
        End Function
    End Class

    ''' <summary>Finds the skew of the text lines and turns the page straight.</summary>
    Public Class AutoDeskewCommand
        Inherits ImageCommand

        Public Overrides Function Apply(image As AtalaImage) As ImageResults
            Dim angle = FindSkew(image)
            If Math.Abs(angle) < 0.1 Then Return New ImageResults(image, True)
            Dim b As New Bitmap(image.Width, image.Height, Global.System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(b)
                g.Clear(Color.White)
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.TranslateTransform(image.Width / 2.0F, image.Height / 2.0F)
                g.RotateTransform(CSng(-angle))
                g.TranslateTransform(-image.Width / 2.0F, -image.Height / 2.0F)
                g.DrawImage(image.Bitmap, New Rectangle(Point.Empty, image.Size))
            End Using
            Return New ImageResults(NewImage(image, b), False)
        End Function

        ''' <summary>The angle (degrees) at which the rows of dark pixels line up best.</summary>
        Private Shared Function FindSkew(image As AtalaImage) As Double
            Dim w = image.Width, h = image.Height
            Dim px = AtalaImage.ToArgb(image.Bitmap)
            Dim points As New List(Of Point)
            Dim stepSize = Math.Max(1, CInt(Math.Sqrt(CDbl(w) * h / 200000)))
            For y = 0 To h - 1 Step stepSize
                For x = 0 To w - 1 Step stepSize
                    If AtalaImage.Luma(px(y * w + x)) < 128 Then points.Add(New Point(x, y))
                Next
            Next
            If points.Count < 20 Then Return 0
            Dim best = 0.0, bestScore = -1.0
            For a = -10.0 To 10.0 Step 0.25
                Dim rad = a * Math.PI / 180, s = Math.Sin(rad), c = Math.Cos(rad)
                Dim rows As New Dictionary(Of Integer, Integer)
                For Each p In points
                    Dim r = CInt(Math.Floor((p.Y * c - p.X * s) / stepSize))
                    Dim n As Integer
                    rows.TryGetValue(r, n)
                    rows(r) = n + 1
                Next
                Dim score = rows.Values.Sum(Function(v) CDbl(v) * v)
                If score > bestScore Then bestScore = score : best = a
            Next
            Return best
        End Function
    End Class

End Namespace
