' Stand-in for Atalasoft dotImage's codecs (Atalasoft.Imaging.Codec): TIFF reading and writing go through the
' framework's TIFF codec (pages added with SaveAdd); XMP and extra tags are written into the first page's tag list.
Imports System.Drawing.Imaging
Imports Atalasoft.Imaging.Metadata

Namespace Atalasoft.Imaging.Codec

    ''' <summary>TIFF compression; the values are the TIFF Compression tag's.</summary>
    Public Enum TiffCompression
        [Default] = 0
        NoCompression = 1
        Modified = 2
        Group3FaxEncoding = 3
        Group4FaxEncoding = 4
        Lzw = 5
        JpegCompression = 7
        Deflate = 8
    End Enum

    Public MustInherit Class ImageEncoder
        Public Sub Save(stream As Stream, image As AtalaImage, progress As ProgressEventHandler)
            Dim pages As New ImageCollection From {image}
            Save(stream, pages, progress)
        End Sub

        Public MustOverride Sub Save(stream As Stream, images As ImageCollection, progress As ProgressEventHandler)
    End Class

    Public Class TiffEncoder
        Inherits ImageEncoder

        Public Sub New()
            Me.New(TiffCompression.Default)
        End Sub

        Public Sub New(compression As TiffCompression)
            Me.Compression = compression
        End Sub

        Public Sub New(compression As TiffCompression, append As Boolean)
            Me.New(compression)
            Me.Append = append
        End Sub

        Public Property Compression As TiffCompression
        Public Property Append As Boolean
        ''' <summary>XMP packet written as tag 700 of the first page.</summary>
        Public Property Xmp As Byte()
        Public Property TiffTags As TiffTagCollection

        Public Overrides Sub Save(stream As Stream, images As ImageCollection, progress As ProgressEventHandler)
            Dim codec = ImageCodecInfo.GetImageEncoders().First(Function(c) c.MimeType = "image/tiff")
            Using ms As New MemoryStream()
                Dim first As Bitmap = Nothing
                For i = 0 To images.Count - 1
                    Dim page As Bitmap = images(i).Bitmap
                    If IsFax() AndAlso page.PixelFormat <> Global.System.Drawing.Imaging.PixelFormat.Format1bppIndexed Then
                        page = AtalaImage.Convert(page, PixelFormat.Pixel1bppIndexed)
                    End If
                    Dim ps As New List(Of EncoderParameter)
                    ps.Add(New EncoderParameter(Encoder.Compression, CLng(CompressionValue(page))))
                    If images.Count > 1 Then ps.Add(New EncoderParameter(Encoder.SaveFlag, CLng(If(i = 0, EncoderValue.MultiFrame, EncoderValue.FrameDimensionPage))))
                    Using eps As New EncoderParameters(ps.Count)
                        For k = 0 To ps.Count - 1 : eps.Param(k) = ps(k) : Next
                        If i = 0 Then
                            first = page
                            page.Save(ms, codec, eps)
                        Else
                            first.SaveAdd(page, eps)
                        End If
                    End Using
                Next
                If first IsNot Nothing AndAlso images.Count > 1 Then
                    Using eps As New EncoderParameters(1)
                        eps.Param(0) = New EncoderParameter(Encoder.SaveFlag, CLng(EncoderValue.Flush))
                        first.SaveAdd(eps)
                    End Using
                End If
                Dim bytes = ms.ToArray()
                Dim extra As New List(Of TiffTag)
                If TiffTags IsNot Nothing Then extra.AddRange(TiffTags)
                If Xmp IsNot Nothing Then extra.Add(New TiffTag(TiffTagID.Xmp, Xmp))
                If extra.Count > 0 Then bytes = TiffStructure.WithTags(bytes, extra)
                stream.Write(bytes, 0, bytes.Length)
            End Using
        End Sub

        Private Function IsFax() As Boolean
            Return Compression = TiffCompression.Group4FaxEncoding OrElse Compression = TiffCompression.Group3FaxEncoding OrElse Compression = TiffCompression.Modified
        End Function

        Private Function CompressionValue(page As Bitmap) As EncoderValue
            If page.PixelFormat = Global.System.Drawing.Imaging.PixelFormat.Format1bppIndexed Then
                Select Case Compression
                    Case TiffCompression.Group3FaxEncoding : Return EncoderValue.CompressionCCITT3
                    Case TiffCompression.Modified : Return EncoderValue.CompressionRle
                    Case TiffCompression.NoCompression : Return EncoderValue.CompressionNone
                    Case TiffCompression.Lzw, TiffCompression.Deflate : Return EncoderValue.CompressionLZW
                    Case Else : Return EncoderValue.CompressionCCITT4
                End Select
            End If
            Return If(Compression = TiffCompression.NoCompression, EncoderValue.CompressionNone, EncoderValue.CompressionLZW)
        End Function
    End Class

    Public MustInherit Class ImageDecoder
        Public Overridable Function GetFrameCount(stream As Stream) As Integer
            Using img = Image.FromStream(stream)
                Return img.GetFrameCount(FrameDimension.Page)
            End Using
        End Function

        Public Overridable Function Read(stream As Stream, frameIndex As Integer, progress As ProgressEventHandler) As AtalaImage
            Return New AtalaImage(AtalaImage.LoadFrame(stream, frameIndex))
        End Function
    End Class

    Public Class TiffDecoder
        Inherits ImageDecoder
    End Class

End Namespace
