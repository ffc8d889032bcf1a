' Keeps one page image either as an in-memory Bitmap copy or as a TIFF written to a temporary
' file, chosen by the mode given at construction, with disk caching when none is given. The stream
' and Bitmap constructors record source type and mode and copy the picture rather than holding the
' caller's object. GetImage then returns the stored copy or reloads the file.
Imports System.Drawing

Namespace BrateNo.DocImaging
    Public Class ImageSource
        Implements IImageSource

        ''' <summary>
        ''' Set only in KeepInMemory mode; while it is Nothing, GetImage reads from _filename
        ''' instead.
        ''' </summary>
        Private _image As System.Drawing.Image
        Private Const _defaultMode As ImageSourceModes = ImageSourceModes.CacheToDisk
        Private _sourceType As ImageSourceTypeEnum
        Private _sourceMode As ImageSourceModes
        Private _filename As String

        Public ReadOnly Property SourceType As ImageSourceTypeEnum Implements IImageSource.SourceType
            Get
                Return _sourceType
            End Get
        End Property

        Public ReadOnly Property SourceMode As ImageSourceModes Implements IImageSource.SourceMode
            Get
                Return _sourceMode
            End Get
        End Property

        Public Sub New(ByVal filename As String)
            Me.New(filename, _defaultMode)
        End Sub

        Public Sub New(ByVal filename As String, ByVal mode As ImageSourceModes)
            'Create from a file
            Throw New NotImplementedException("Don't know how to handle files yet.")
        End Sub

        Public Sub New(ByVal stream As IO.Stream)
            Me.New(stream, _defaultMode)
        End Sub

        ''' <summary>
        ''' Copies the image from the stream object.
        ''' </summary>
        ''' <param name="stream"></param>
        ''' <param name="mode"></param>
        Public Sub New(ByVal stream As IO.Stream, ByVal mode As ImageSourceModes)
            _sourceType = ImageSourceTypeEnum.MemoryStream
            _sourceMode = mode
            'set up the bitmap as usual
            Dim bmp As System.Drawing.Image

            'from a stream
            bmp = System.Drawing.Image.FromStream(stream)

            Select Case mode
                Case ImageSourceModes.CacheToDisk
                    ' The stream must decode to a Bitmap, otherwise DirectCast throws
                    ' InvalidCastException.
                    CacheToDisk(DirectCast(bmp, Bitmap))

                Case ImageSourceModes.KeepInMemory
                    'copy from bitmap source into this one
                    _image = New Bitmap(bmp)
                Case ImageSourceModes.LinkToSourceFile
                    Throw New ArgumentException("Can't link to source file on stream", "mode")
            End Select

            bmp.Dispose()
        End Sub

        Public Sub New(ByVal image As Bitmap)
            Me.New(image, _defaultMode)
        End Sub

        ''' <summary>
        ''' Copies the image from the bitmap object.
        ''' </summary>
        ''' <param name="image"></param>
        ''' <param name="mode"></param>
        Public Sub New(ByVal image As Bitmap, ByVal mode As ImageSourceModes)

            _sourceType = ImageSourceTypeEnum.ImageObject
            _sourceMode = mode

            Select Case mode
                Case ImageSourceModes.CacheToDisk
                    ' New Bitmap copies just the active frame, so a frame selected by ImageList is
                    ' saved as a single page, and the caller keeps ownership of its image.
                    Using copy As New Bitmap(image)
                        CacheToDisk(copy)
                    End Using
                Case ImageSourceModes.KeepInMemory
                    _image = New Bitmap(image)
                Case ImageSourceModes.LinkToSourceFile
                    Throw New ArgumentException("Can't link to source file on in-memory image", "mode")
            End Select

        End Sub

        ''' <summary>
        ''' A memory-held image is the same instance on every call, while a disk-cached one is
        ''' decoded anew from its file each time.
        ''' </summary>
        Public Function GetImage() As Bitmap Implements IImageSource.GetImage
            If _image Is Nothing Then
                Return DirectCast(Bitmap.FromFile(_filename), Bitmap)
            Else
                Return DirectCast(_image, Bitmap)
            End If
        End Function

        Private Sub CacheToDisk(ByVal img As Bitmap)
            ' GetTempFileName creates an empty, uniquely named .tmp file that Save then
            ' overwrites, so the explicit TIFF format, not the extension, decides the encoding.
            Dim f As String = GetTempFilename()
            'Always save them as a tiff
            img.Save(f, Imaging.ImageFormat.Tiff)
            _filename = f
        End Sub

        Private Function GetTempFilename() As String
            Return IO.Path.GetTempFileName
        End Function
    End Class
End Namespace
