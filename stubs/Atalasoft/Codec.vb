' Stand-in for Atalasoft dotImage's codecs (Atalasoft.Imaging.Codec): TIFF pages are read through the framework's
' TIFF codec (bitonal pages come back 1-bit) and written by TiffWriter; XMP and extra tags go into the first
' page's tag list.
Imports System.Drawing.Imaging
Imports Atalasoft.Imaging.Metadata

Namespace Atalasoft.Imaging.Codec

    ''' <summary>TIFF compression (Group 4 is 2, as the program's own copy of this enum has it).</summary>
    Public Enum TiffCompression
        Modified = 1
        Group4FaxEncoding = 2
        Deflate = 3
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

        ''' <summary>Deflate, which keeps any page as it is.</summary>
        Public Sub New()
            Me.New(TiffCompression.Deflate)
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
            Dim pages As New List(Of AtalaImage)
            For Each page In images
                If IsFax() AndAlso page.PixelFormat <> PixelFormat.Pixel1bppIndexed Then page = page.GetChangedPixelFormat(PixelFormat.Pixel1bppIndexed)
                pages.Add(page)
            Next
            Dim bytes = TiffWriter.Write(pages, Compression)
            Dim extra As New List(Of TiffTag)
            If TiffTags IsNot Nothing Then extra.AddRange(TiffTags)
            If Xmp IsNot Nothing Then extra.Add(New TiffTag(TiffTagID.Xmp, Xmp))
            If extra.Count > 0 Then bytes = TiffStructure.WithTags(bytes, extra)
            stream.Write(bytes, 0, bytes.Length)
        End Sub

        Private Function IsFax() As Boolean
            Return Compression = TiffCompression.Group4FaxEncoding OrElse Compression = TiffCompression.Modified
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
