' Holds a document's pages as a list of image sources and keeps a one-based page cursor over them.
' The stream constructor splits a multi-page image into one disk-cached ImageSource per frame. The
' IList members edit the underlying list directly. GoToPage, NextPage and PreviousPage move the
' cursor, and GetCurrentImage or GetImage fetch a page's bitmap through its ImageSource.
Imports System.Drawing
Imports System.Drawing.Imaging

Namespace BrateNo.DocImaging
    Public Class ImageList
        Implements IList(Of IImageSource)
        Implements IImageList

        ''' <summary>
        ''' Backing store for every IList and ICollection member; page n of the cursor API is entry
        ''' n - 1.
        ''' </summary>
        Private _list As New List(Of IImageSource)
        ''' <summary>
        ''' Zero-based cursor that only GoToPage, NextPage and PreviousPage change; adding,
        ''' inserting or removing entries leaves it where it was.
        ''' </summary>
        Private _currentIndex As Integer = 0

        Public Property Name As String Implements IImageList.Name

        Public Sub Add(item As IImageSource) Implements ICollection(Of IImageSource).Add
            _list.Add(item)
        End Sub

        Public Sub New(ByVal stream As IO.Stream)
            Dim img As Bitmap

            ' The stream only has to stay readable during this constructor, because each frame is
            ' copied out and the decoded bitmap is disposed at the end.
            img = DirectCast(Bitmap.FromStream(stream), Global.System.Drawing.Bitmap)

            ' For a three-page TIFF this is 3, so the loop runs i = 1 to 3 and selects frames 0 to
            ' 2.
            Dim _totalFrames As Integer = img.GetFrameCount(FrameDimension.Page)

            'Add pages as ImageSource objects into _list
            For i As Integer = 1 To _totalFrames

                'Go to selected page(frame)
                img.SelectActiveFrame(FrameDimension.Page, i - 1)
                ' ImageSource copies the active frame into its own temporary TIFF file, so img can
                ' move on to the next frame and later be disposed without touching the stored
                ' page.
                _list.Add(New ImageSource(img, ImageSourceModes.CacheToDisk))
            Next
            img.Dispose()
        End Sub

        Public Sub Clear() Implements ICollection(Of IImageSource).Clear
            _list.Clear()
        End Sub

        Public Function Contains(item As IImageSource) As Boolean Implements ICollection(Of IImageSource).Contains
            Return _list.Contains(item)
        End Function

        Public Sub CopyTo(array() As IImageSource, arrayIndex As Integer) Implements ICollection(Of IImageSource).CopyTo
            _list.CopyTo(array, arrayIndex)
        End Sub

        Public ReadOnly Property Count As Integer Implements ICollection(Of IImageSource).Count
            Get
                Return _list.Count
            End Get
        End Property

        Public ReadOnly Property IsReadOnly As Boolean Implements ICollection(Of IImageSource).IsReadOnly
            Get
                Return False
            End Get
        End Property

        Public Function Remove(item As IImageSource) As Boolean Implements ICollection(Of IImageSource).Remove
            Return _list.Remove(item)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of IImageSource) Implements IEnumerable(Of IImageSource).GetEnumerator
            Return _list.GetEnumerator
        End Function

        Public Function IndexOf(item As IImageSource) As Integer Implements IList(Of IImageSource).IndexOf
            Return _list.IndexOf(item)
        End Function

        Public Sub Insert(index As Integer, item As IImageSource) Implements IList(Of IImageSource).Insert
            _list.Insert(index, item)
        End Sub

        Default Public Property Item(index As Integer) As IImageSource Implements IList(Of IImageSource).Item
            Get
                Return _list(index)
            End Get
            Set(value As IImageSource)
                _list(index) = value
            End Set
        End Property

        Public Sub RemoveAt(index As Integer) Implements IList(Of IImageSource).RemoveAt
            _list.RemoveAt(index)
        End Sub

        Public Function GetEnumerator1() As IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return _list.GetEnumerator
        End Function

        ReadOnly Property CurrentPage As Integer Implements IImageList.CurrentPage
            Get
                ' Index 0 reports page 1; an empty list also reports 1.
                Return _currentIndex + 1
            End Get
        End Property

        ''' <summary>
        ''' With three pages, GoToPage(3) sets the cursor to 2 and returns True, while 0 or 4 return
        ''' False and leave the cursor unchanged.
        ''' </summary>
        Function GoToPage(page As Integer) As Boolean Implements IImageList.GoToPage
            If page > 0 And page <= _list.Count Then
                _currentIndex = page - 1
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' With three pages, cursor 1 gives 2 &lt; 3, so True, and cursor 2 gives 3 &lt; 3, so
        ''' False; an empty list always gives False.
        ''' </summary>
        ReadOnly Property HasNextPage As Boolean Implements IImageList.HasNextPage
            Get
                'Have valid _currentIndex and next index is less than total pages
                If (_currentIndex + 1 < _list.Count) Then

                    Return True
                Else
                    Return False
                End If
            End Get
        End Property

        ReadOnly Property HasPreviousPage As Boolean Implements IImageList.HasPreviousPage
            Get
                If (_currentIndex > 0) Then

                    Return True
                Else

                    Return False
                End If
            End Get
        End Property

        Function NextPage() As Boolean Implements IImageList.NextPage
            If HasNextPage Then
                _currentIndex += 1
                Return True
            Else
                Return False
            End If
        End Function

        ReadOnly Property PageCount As Integer Implements IImageList.PageCount
            Get
                Return _list.Count
            End Get
        End Property

        Function PreviousPage() As Boolean Implements IImageList.PreviousPage
            If HasPreviousPage Then
                _currentIndex -= 1
                Return True
            Else
                Return False
            End If
        End Function

        Function GetCurrentImage() As System.Drawing.Image Implements IImageList.GetCurrentImage
            Dim imgSource As ImageSource
            ' Entries must be ImageSource instances, not just any IImageSource, or DirectCast
            ' throws InvalidCastException; on an empty list the indexer throws
            ' ArgumentOutOfRangeException.
            imgSource = DirectCast(_list(_currentIndex), ImageSource)
            Return imgSource.GetImage
        End Function

        Function GetImage(page As Integer) As System.Drawing.Image Implements IImageList.GetImage
            ' Uses the same 1-to-Count range as GoToPage but returns Nothing for pages outside it;
            ' the cursor does not move.
            If page > 0 And page <= _list.Count Then
                Dim imgSource As ImageSource
                imgSource = DirectCast(_list(page - 1), ImageSource)
                Return imgSource.GetImage
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Always reports False and discards assigned values, so NextPage and PreviousPage stop at
        ''' the last and first pages.
        ''' </summary>
        Property AllowPageWrapping As Boolean Implements IImageList.AllowPageWrapping
            Get

                Return False
            End Get
            Set(value As Boolean)
                'We don't support wrapping
            End Set
        End Property
    End Class
End Namespace
