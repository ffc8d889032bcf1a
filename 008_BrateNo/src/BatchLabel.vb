Namespace BrateNo
''' <summary>
''' Holds the main and shadow label images for one DocID and page as PNG bytes, not Bitmap objects.
''' </summary>
Public Class BatchLabel
    Implements IDisposable
    Public Enum ImageType
        Main
        Shadow
    End Enum
    Public Sub New()

    End Sub


    ''' <summary>
    ''' The document ID this label is being printed for
    ''' </summary>
    Public Property DocID As Integer
    ''' <summary>
    ''' The page number 
    ''' </summary>
    Public Property PageNumber As Integer
    ''' <summary>
    ''' The Images used to print this document
    ''' </summary>
    Public Property PageImages As New List(Of LabelImage)

    ''' <summary>
    ''' Structure to hold the main and shadow images 
    ''' </summary>
    Public Class LabelImage
        Public Property MainImageBytes As Byte()
        Public Property ShadowImageBytes As Byte()
    End Class

    ''' <summary>
    ''' Writes the bitmap to this class's storage since this is potentially large memory, it saves as bytes
    ''' </summary>
    ''' <param name="currentBitmap">The bitmap to save</param>
    ''' <param name="type">The image type main/shadow</param>
    ''' <param name="index">This is the index of the image in the list</param>
    Public Sub WriteBitmap(ByRef currentBitmap As Bitmap, type As BatchLabel.ImageType, index As Integer)
        ' PNG is lossless, so GetImage rebuilds the same pixels that were written.
        Using mem As New IO.MemoryStream
            currentBitmap.Save(mem, Imaging.ImageFormat.Png)
            ' Pads the list so any index can be written first. For example, writing index 2 into
            ' an empty list adds three entries, and entries 0 and 1 keep Nothing bytes.
            While Me.PageImages.Count <= index
                Me.PageImages.Add(New LabelImage)
            End While

            If type = BatchLabel.ImageType.Main Then
                Me.PageImages(index).MainImageBytes = mem.ToArray
            Else
                Me.PageImages(index).ShadowImageBytes = mem.ToArray
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns the AnnotationImage of a type and index on whether the AnnotationImage is returned 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetImage(type As BrateNo.BatchLabel.ImageType, index As Integer) As Atalasoft.Annotate.AnnotationImage
        ' Indexes past the list return Nothing. For an index inside the list, the requested type
        ' must already have been written.
        If Me.PageImages.Count <= index Then Return Nothing
        Using mem As New IO.MemoryStream(If(type = BatchLabel.ImageType.Main, Me.PageImages(index).MainImageBytes, Me.PageImages(index).ShadowImageBytes))
            Using src As New Bitmap(mem)
                Dim bmp As New Bitmap(src)
                Dim img As New Atalasoft.Annotate.AnnotationImage(bmp)
                Return img
            End Using
        End Using
    End Function


    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Disposal only drops the byte arrays. Calls after the first do nothing.
        If Not Me.disposedValue Then
            If disposing Then
                For Each img In Me.PageImages
                    img.MainImageBytes = Nothing
                    img.ShadowImageBytes = Nothing
                Next
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
End Namespace
