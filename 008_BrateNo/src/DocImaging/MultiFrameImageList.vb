Imports System.Drawing
Imports System.Drawing.Imaging

Namespace BrateNo.DocImaging
    ''' <summary>
    ''' Class for an image list where each file can have more than one frame
    ''' </summary>
    ''' <remarks></remarks>
    Public Class MultiFrameImageList
        Implements IImageList

        '_images contains file or memory object if single-page image, else a frame from a multi-page image
        Private _images As List(Of Bitmap)

        '_imageFiles contains file path if image is a single-page image, else path to multi-page image file
        Private _imageFiles As List(Of String)
        ''' <summary>
        ''' _currentFrame is zero-based, and _totalFrames is fixed once the constructor has run.
        ''' </summary>
        Private _currentFrame As Integer
        Private _totalFrames As Integer

        Public Property Name As String Implements IImageList.Name

        ''' <summary>
        ''' New version makes object accept a stream - file, memory or other
        ''' </summary>
        ''' <param name="stream"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal stream As IO.Stream)
            ' Class members
            _images = New List(Of Bitmap)
            _imageFiles = New List(Of String)

            ' Individual frame object
            Dim img As Bitmap

            ' Load stream into frame object
            'read multiple frames into object
            img = DirectCast(Bitmap.FromStream(stream), Global.System.Drawing.Bitmap)

            ' PageCount relies on _totalFrames matching _images.Count. Both branches keep that
            ' true, including the case of a single frame.
            _totalFrames = img.GetFrameCount(FrameDimension.Page)
            If _totalFrames > 1 Then
                ' Load multi-frame image
                For i As Integer = 1 To _totalFrames

                    'Go to selected page(frame) to add to object
                    img.SelectActiveFrame(FrameDimension.Page, i - 1)
                    ' New Bitmap copies only the active frame, so the frame must be selected
                    ' first. All pages are held in memory.
                    _images.Add(New Bitmap(img))
                Next
            Else
                ' Load single frame image
                _images.Add(New Bitmap(img))
            End If
            img.Dispose()
            'Set page/frame to first page
            _currentFrame = 0
        End Sub

        ReadOnly Property CurrentPage As Integer Implements IImageList.CurrentPage
            Get

                Return _currentFrame + 1
            End Get
        End Property

        ''' <summary>
        ''' Returns the stored Bitmap itself, not a copy. Disposing it affects every later call.
        ''' </summary>
        Function GetCurrentImage() As System.Drawing.Image Implements IImageList.GetCurrentImage

            Return _images(_currentFrame)
        End Function

        ''' <summary>
        ''' Accepts only pages 1 to _totalFrames. Any other value returns False and keeps the
        ''' current frame.
        ''' </summary>
        Function GoToPage(page As Integer) As Boolean Implements IImageList.GoToPage
            If page > 0 And page <= _totalFrames Then
                _currentFrame = page - 1
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' With 4 frames, frame 2 gives True and frame 3, the last, gives False.
        ''' </summary>
        ReadOnly Property HasNextPage As Boolean Implements IImageList.HasNextPage
            Get
                Return (_currentFrame + 1 < _totalFrames)
            End Get
        End Property

        ReadOnly Property HasPreviousPage As Boolean Implements IImageList.HasPreviousPage
            Get
                Return (_currentFrame > 0)
            End Get
        End Property

        Function NextPage() As Boolean Implements IImageList.NextPage
            If HasNextPage Then
                _currentFrame += 1
                Return True
            Else
                Return False
            End If
        End Function

        ReadOnly Property PageCount As Integer Implements IImageList.PageCount
            Get
                Return _totalFrames
            End Get
        End Property

        Function PreviousPage() As Boolean Implements IImageList.PreviousPage
            If HasPreviousPage Then
                _currentFrame -= 1
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' No range check. Page 0 or a page past the end throws ArgumentOutOfRangeException rather
        ''' than returning Nothing.
        ''' </summary>
        Function GetImage(page As Integer) As System.Drawing.Image Implements IImageList.GetImage
            Return _images(page - 1)
        End Function

        ''' <summary>
        ''' Always False, and the setter ignores its value, so navigation stops at the first and
        ''' last frames.
        ''' </summary>
        Property AllowPageWrapping As Boolean Implements IImageList.AllowPageWrapping
            Get

                Return False
            End Get
            Set(value As Boolean)

            End Set
        End Property
    End Class

    Public Class MultiFrameImageSource

    End Class
End Namespace
