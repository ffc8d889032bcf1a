Namespace BrateNo.DocImaging
    ''' <summary>
    ''' The pages of a multi-page TIFF, as an ImageList that pages can be taken out of and blank
    ''' pages put into.
    ''' </summary>
    Public Class TiffImageList
        Inherits ImageList

        Public Sub New(ByVal stream As IO.Stream)
            MyBase.New(stream)
        End Sub

        ''' <summary>
        ''' Takes out the page (one-based); the current page stays on one that is still there.
        ''' </summary>
        Public Sub RemovePage(ByVal page As Integer)
            RemoveAt(page - 1)
            If CurrentPage > PageCount Then GoToPage(PageCount)
        End Sub

        ''' <summary>
        ''' Puts in a white page as the page given (one-based): the size and resolution of the first
        ''' page, or a letter page at 300 dpi when there is none.
        ''' </summary>
        Public Sub InsertPage(ByVal page As Integer)
            Dim width As Integer = 2550, height As Integer = 3300, dpiX As Single = 300, dpiY As Single = 300
            If Count > 0 Then
                Dim first = Me(0).GetImage()
                width = first.Width : height = first.Height
                dpiX = first.HorizontalResolution : dpiY = first.VerticalResolution
                ' A page cached to disk is read anew each time; one kept in memory is shared.
                If Me(0).SourceMode = ImageSourceModes.CacheToDisk Then first.Dispose()
            End If
            Using blank As New System.Drawing.Bitmap(width, height)
                blank.SetResolution(dpiX, dpiY)
                Using g = System.Drawing.Graphics.FromImage(blank)
                    g.Clear(System.Drawing.Color.White)
                End Using
                Insert(page - 1, New ImageSource(blank, ImageSourceModes.CacheToDisk))
            End Using
        End Sub
    End Class
End Namespace
