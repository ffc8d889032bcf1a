' Shows a list of page images as a full-screen slideshow, loading each page from disk with the
' annotations stored in its XMP data, and lets the user rotate, deskew, darken or lighten a
' region, draw redaction rectangles, delete annotations and undo. A WinForms timer advances pages
' once a deadline passes; the deadline comes from a five-entry interval table, and several editing
' actions pause play before they run. Every edit ends in SaveWithAnnotations, which overwrites the
' page's TIFF file and records the filename. On closing, those recorded filenames go to an owning
' frmBatchScan. Viewer and selector handlers are attached in Load and detached in FormClosed, so
' the two lists must match.
Imports Atalasoft.Imaging
Imports Ascend.Windows.Forms

Namespace BrateNo
Public Class frmSlideshow


    ''' <summary>
    ''' Frames in show order. Page numbers in this form are 1-based, so page N is Images(N - 1), and
    ''' an empty list makes LoadImage(1) fail.
    ''' </summary>
    Public Images As New List(Of SlideshowFrame)
    ''' <summary>
    ''' 1-based index of the frame on screen. It stays 0 until a page loads, and LoadImage changes
    ''' it only when the page's file exists.
    ''' </summary>
    Private _currentPage As Integer

    ''' <summary>
    ''' One playback speed: the delay in seconds before the next page loads, and the label shown in
    ''' txtInterval.
    ''' </summary>
    Private Structure SlideInterval
        Dim Seconds As Integer
        Dim Name As String
    End Structure

    ''' <summary>
    ''' Key into colIntervals, from 1 (fastest) to 5 (slowest). Every lookup assumes the value is
    ''' one of those keys.
    ''' </summary>
    Private _intervalIndex As Integer
    ''' <summary>
    ''' Moment when tmrMain should load the next page. The wait bar also measures its progress
    ''' against this value.
    ''' </summary>
    Private _loadNextPageTime As DateTime
    Private _isPlaying As Boolean = False
    ''' <summary>
    ''' Filenames written by this form, keyed by the filename itself so MarkAsChanged can test with
    ''' Contains. The owner receives the collection on close.
    ''' </summary>
    Private colChanged As New Microsoft.VisualBasic.Collection

    Private colIntervals As New Dictionary(Of Integer, SlideInterval)

    ''' <summary>
    ''' Half-transparent fill used on screen, so the content under a redaction stays visible while
    ''' editing. The solid black brush is applied only while a file is being written.
    ''' </summary>
    Private _transparentRedactionBrush As New Atalasoft.Annotate.AnnotationBrush(Color.FromArgb(128, 0, 0, 128))
    Private _solidRedactionBrush As New Atalasoft.Annotate.AnnotationBrush(Color.Black)

    ''' <summary>
    ''' Mode flags for the mouse-up and selector handlers. SetImageMode resets all three before it
    ''' sets one.
    ''' </summary>
    Private _creatingAnnotation As Boolean
    Private _dilating As Boolean = False
    Private _eroding As Boolean = False
    Private _textAnnotation As Atalasoft.Annotate.UI.TextAnnotation
    Private _redactionAnnotation As Atalasoft.Annotate.UI.RectangleAnnotation
    ''' <summary>
    ''' True when the user paused with the play/pause button. Clicking the image then does not
    ''' restart playback on mouse-up.
    ''' </summary>
    Private _hardStop As Boolean = False

    Public Event AnnotationAdded(ByVal docId As Integer, ByVal pageNumber As Integer)

    ''' <summary>
    ''' Scrolls the viewer while a region drag is outside it. It runs only between
    ''' RegionRectangleSelector_Changing and RegionRectangleSelector_Changed.
    ''' </summary>
    Private WithEvents AutoScrollTimer As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Supplies batch labels to LoadBatchLabelImages, so it must be set before the first page
    ''' loads.
    ''' </summary>
    Public BatchScanParentForm As frmBatchScan

    ''' <summary>
    ''' Detaches exactly the handlers that frmSlideshow_Load attaches; a handler added there must
    ''' also be removed here.
    ''' </summary>
    Private Sub frmSlideshow_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        RemoveHandler RegionRectangleSelector.Changed, AddressOf RegionRectangleSelector_Changed

        RemoveHandler RegionRectangleSelector.Changing, AddressOf RegionRectangleSelector_Changing

        RemoveHandler imgMain.MouseDown, AddressOf imgMain_MouseDown
        RemoveHandler imgMain.MouseUp, AddressOf imgMain_MouseUp
        RemoveHandler imgMain.KeyDown, AddressOf imgMain_KeyDown
        RemoveHandler imgMain.MouseWheel, AddressOf imgMain_MouseWheel

        RemoveHandler imgMain.AnnotationMoved, AddressOf imgMain_AnnotationMoved
        RemoveHandler imgMain.AnnotationMoving, AddressOf imgMain_AnnotationMoving
        RemoveHandler imgMain.AnnotationResized, AddressOf imgMain_AnnotationResized
        RemoveHandler imgMain.AnnotationRotated, AddressOf imgMain_AnnotationRotated

    End Sub


    Private Sub frmSlideshow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.PageUp
                Call LoadPrevPage()
                ' Pumps pending window messages so the newly loaded page can paint before the
                ' handler returns.
                System.Windows.Forms.Application.DoEvents()
            Case Keys.PageDown
                Call LoadNextPage()
            Case Keys.Space
                Call TogglePlay()
            Case Keys.Z
                ' Ctrl+Z undoes the last image edit on the current page; a plain Z does nothing.
                If e.Control Then
                    UndoLast()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Builds the interval table before ShowInterval reads it, restores the saved speed, then wires
    ''' up the viewer and selector and sets how annotations rotate and stay in bounds.
    ''' </summary>
    Private Sub frmSlideshow_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        gradWaiting.Width = 1
        gradWaiting.Visible = False

        '----setup interval list----
        Dim oInt As New SlideInterval
        oInt.Seconds = 1
        oInt.Name = "Fastest"
        ' Each key equals its delay in seconds, so key 3 ("Medium") waits 3 seconds.
        colIntervals.Add(1, oInt)

        oInt = New SlideInterval
        oInt.Seconds = 2
        oInt.Name = "Fast"
        colIntervals.Add(2, oInt)

        oInt = New SlideInterval
        oInt.Seconds = 3
        oInt.Name = "Medium"
        colIntervals.Add(3, oInt)

        oInt = New SlideInterval
        oInt.Seconds = 4
        oInt.Name = "Slow"
        colIntervals.Add(4, oInt)

        oInt = New SlideInterval
        oInt.Seconds = 5
        oInt.Name = "Slowest"
        colIntervals.Add(5, oInt)


        ' Users without the right can't change the speed, but the speed stored for this
        ' workstation still applies.
        If modMain.CurrentUser.HasRights("slideshow_interval") = False Then
            btnDecreaseInterval.Enabled = False
            btnIncreaseInterval.Enabled = False
        End If

        ' Val gives 0 for an empty or non-numeric option, which falls back to 3 (Medium). Any
        ' other stored value must be 1 to 5 for the later lookups to succeed.
        _intervalIndex = Val(AppOptions.GetOptionByWorkstation("slideshow_interval"))
        If _intervalIndex = 0 Then _intervalIndex = 3

        Call ShowInterval()
        '----end----

        AddHandler RegionRectangleSelector.Changed, AddressOf RegionRectangleSelector_Changed

        AddHandler RegionRectangleSelector.Changing, AddressOf RegionRectangleSelector_Changing

        AddHandler imgMain.MouseDown, AddressOf imgMain_MouseDown

        AddHandler imgMain.MouseUp, AddressOf imgMain_MouseUp

        AddHandler imgMain.KeyDown, AddressOf imgMain_KeyDown

        AddHandler imgMain.MouseWheel, AddressOf imgMain_MouseWheel

        AddHandler imgMain.AnnotationMoved, AddressOf imgMain_AnnotationMoved
        AddHandler imgMain.AnnotationResized, AddressOf imgMain_AnnotationResized
        AddHandler imgMain.AnnotationRotated, AddressOf imgMain_AnnotationRotated
        AddHandler imgMain.AnnotationMoving, AddressOf imgMain_AnnotationMoving

        '45 degree snapping
        imgMain.Annotations.RotationSnapInterval = 45
        imgMain.Annotations.RotationSnapThreshold = 25

        ' Annotations can't be moved or resized past the image edges.
        imgMain.Annotations.AnnotationConfinement = Atalasoft.Annotate.AnnotationConfinementMode.KeepAllInImage
    End Sub

    Private Sub frmSlideshow_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called from Shown: goes borderless and maximized, shows the first frame and starts playing
    ''' at once.
    ''' </summary>
    Public Sub StartSlideshow()
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized

        LoadImage(1)
        Call TogglePlay() 'start it up
    End Sub

    Private Sub frmSlideshow_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        StartSlideshow()

    End Sub

    ''' <summary>
    ''' Loads one 1-based page. Label images from the previous page are released first, and the undo
    ''' list is cleared so Ctrl+Z can't reach edits on another page. The image is read, and its
    ''' annotations are replaced with those stored in its file. If the file is missing, the old
    ''' image stays and _currentPage is unchanged, but the annotation steps still run.
    ''' </summary>
    Public Sub LoadImage(ByVal Page As Integer)

        Call DestroyBatchLabelImages()

        Dim sFile As String = Images.Item(Page - 1).ImageFilename
        imgMain.Undos.Clear()

        If IO.File.Exists(sFile) Then

            ' The Using block closes the file once the image is built, so it isn't held open when
            ' SaveWithAnnotations later overwrites it.
            Using imgStream As New IO.FileStream(sFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                imgMain.Image = New Atalasoft.Imaging.AtalaImage(imgStream)
            End Using

            ' For example, caption "Invoice", page 3 of 12 shows "Invoice (3/12)".
            txtPage.Text = Images.Item(Page - 1).Caption & " (" & Page & "/" & Images.Count & ")"

            _currentPage = Page
        End If

        ' Makes sure a current layer exists and is sized to the new image before the layers are
        ' rebuilt.
        If imgMain.Annotations.Layers.Count = 0 Then
            imgMain.Annotations.Layers.Add(New Atalasoft.Annotate.UI.LayerAnnotation)
        End If

        If Not imgMain.Annotations.CurrentLayer Is Nothing Then
            imgMain.Annotations.CurrentLayer.Size = imgMain.Image.Size
        Else
            imgMain.Annotations.CurrentLayer = imgMain.Annotations.Layers.Item(0)
            imgMain.Annotations.CurrentLayer.Size = imgMain.Image.Size
        End If

        ' Drops the previous page's annotations; only what the file's XMP holds is reloaded.
        imgMain.Annotations.Layers.Clear()

        Dim annotationData() As Byte = GetAnnotationData(sFile)

        If Not annotationData Is Nothing Then
            imgMain.Annotations.Load(annotationData, Atalasoft.Annotate.AnnotationDataFormat.Xmp)
        End If

        ' A page with no stored annotations still gets an empty layer, because later code indexes
        ' Layers(0) directly.
        If imgMain.Annotations.Layers.Count = 0 Then
            imgMain.Annotations.Layers.Add(New Atalasoft.Annotate.UI.LayerAnnotation)
        End If

        ' Files hold redactions with solid fill; they are switched to the half-transparent brush
        ' for display.
        SetRedactionViewMode(True)

        Call LoadBatchLabelImages()
    End Sub

    ''' <summary>
    ''' Returns the XMP bytes embedded in the image file, or Nothing when the file is missing or the
    ''' parser throws; the exception is swallowed. The text is decoded as UTF-8, the marker token is
    ''' removed, and then every zero byte is dropped. For example, 10 bytes with 2 zeros come back
    ''' as 8 bytes.
    ''' </summary>
    Private Function GetAnnotationData(ByVal fileName As String) As Byte()

        Dim encodor As New System.Text.UTF8Encoding
        Dim parser As New Atalasoft.Imaging.Metadata.XmpParser
        Dim retData As Byte() = Nothing

        If IO.File.Exists(fileName) Then
            Try
                retData = parser.BytesFromImage(fileName)
            Catch ex As Exception

            End Try
        End If

        If retData Is Nothing Then
            Return Nothing
        Else
            Dim xmlString As String = encodor.GetString(retData)
            xmlString = xmlString.Replace("OTG_ANNOTATIONS_HEAD", "")
            retData = encodor.GetBytes(xmlString)

            Dim nonZeroBytes = From eachByte In retData Where Not eachByte = 0

            Return nonZeroBytes.ToArray

        End If

    End Function

    ''' <summary>
    ''' Once the deadline has passed, the timer is switched off during the load, so a slow load
    ''' can't trigger another tick. Until then, each tick only advances the wait bar.
    ''' </summary>
    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick

        If _loadNextPageTime <= Now Then
            tmrMain.Enabled = False
            Call LoadNextPage()

            'check if at the end
            If _currentPage = Images.Count Then
                Call TogglePlay()
            Else
                ' Starts a full interval for the page just shown.
                _loadNextPageTime = Now.AddSeconds(colIntervals(_intervalIndex).Seconds)
                tmrMain.Enabled = True
            End If

        Else
            Call UpdateWaitBar()
        End If

    End Sub

    Public Sub UpdateWaitBar()
        ' Fraction of the interval already elapsed. At Medium (3000 ms) with 1200 ms left, it is
        ' (3000 - 1200) / 3000 = 0.6, so the bar is 60% of the form width. Right after ResetTimer
        ' it is about 0.
        Dim percentage As Decimal = (colIntervals(_intervalIndex).Seconds * 1000 - (_loadNextPageTime - Now).TotalMilliseconds) / (colIntervals(_intervalIndex).Seconds * 1000)
        gradWaiting.Width = Me.Width * percentage
    End Sub

    Public Sub LoadNextPage()

        ' Wraps past the last frame back to page 1.
        Dim nextPage As Integer = _currentPage + 1

        If nextPage > Images.Count Then
            nextPage = 1
        End If

        Call Me.LoadImage(nextPage)
    End Sub

    Public Sub LoadPrevPage()
        ' Wraps from page 1 to the last frame.
        Dim prevPage As Integer = _currentPage - 1

        If prevPage <= 0 Then
            prevPage = Images.Count
        End If

        Call Me.LoadImage(prevPage)
    End Sub

    ''' <summary>
    ''' Only 90, 180 and 270 rotate the image; any other angle just saves the page unchanged.
    ''' DoEvents lets the wait cursor appear before the work starts.
    ''' </summary>
    Public Sub Rotate(ByVal Angle As Integer)
        Cursor = Cursors.WaitCursor
        Application.DoEvents()

        Select Case Angle
            Case 90
                imgMain.RotateDocument(Atalasoft.Annotate.DocumentRotation.Rotate90)
            Case 180
                imgMain.RotateDocument(Atalasoft.Annotate.DocumentRotation.Rotate180)
            Case 270
                imgMain.RotateDocument(Atalasoft.Annotate.DocumentRotation.Rotate270)
        End Select

        SaveWithAnnotations()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Straightens the page with automatic deskew and saves it. MarkAsChanged skips filenames
    ''' already recorded.
    ''' </summary>
    Public Sub Deskew()
        Dim angle As New Atalasoft.Imaging.ImageProcessing.Document.AutoDeskewCommand
        imgMain.ApplyCommand(angle)
        SaveWithAnnotations()

        MarkAsChanged(Images.Item(_currentPage - 1).ImageFilename)

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' For a 1-bit indexed image whose entry 0 has the lower ARGB value, this swaps the two palette
    ''' entries and inverts the pixel bits, so every pixel keeps its color. Example: black at 0
    ''' (ToArgb -16777216) and white at 1 (ToArgb -1) becomes white at 0 and black at 1. Other pixel
    ''' formats are left alone.
    ''' </summary>
    Public Sub FixPalette(ByRef Image As Atalasoft.Imaging.AtalaImage)
        Dim bitonalPallete As Atalasoft.Imaging.ImagePixelFormat = Atalasoft.Imaging.ImagePixelFormat.Pixel1bppIndexed
        If Image.PixelFormat = bitonalPallete Then
            If Image.Palette.GetEntry(0).ToArgb < Image.Palette.GetEntry(1).ToArgb Then
                Dim color0 As Color = Image.Palette.GetEntry(0)
                Dim color1 As Color = Image.Palette.GetEntry(1)

                Image.Palette.SetEntry(0, color1)
                Image.Palette.SetEntry(1, color0)

                Dim invertCommand As New Atalasoft.Imaging.ImageProcessing.Channels.InvertCommand
                invertCommand.Apply(Image)
            End If

        End If
    End Sub

    Private Sub btnPlayPause_Click(sender As System.Object, e As System.EventArgs) Handles btnPlayPause.Click
        ' Pausing with this button sets a hard stop. Resuming with it clears the hard stop.
        _hardStop = _isPlaying
        Call TogglePlay()
    End Sub

    ''' <summary>
    ''' Switches between playing and paused. Starting resets the deadline first, so the next tick
    ''' doesn't load a page at once and the bar starts empty.
    ''' </summary>
    Public Sub TogglePlay()
        If _isPlaying = True Then
            tmrMain.Enabled = False
            gradWaiting.Visible = False
            btnPlayPause.Image = Me.picPlay.Image
            _isPlaying = False
        Else
            'start it up
            Call ResetTimer()
            tmrMain.Enabled = True
            gradWaiting.Width = 0
            gradWaiting.Visible = True
            btnPlayPause.Image = Me.picPause.Image
            _isPlaying = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the name of the current speed. It fails if _intervalIndex isn't a table key.
    ''' </summary>
    Public Sub ShowInterval()
        Dim txt As String
        txt = colIntervals(_intervalIndex).Name
        Me.txtInterval.Text = txt
    End Sub

    Private Sub btnDecreaseInterval_Click(sender As System.Object, e As System.EventArgs) Handles btnDecreaseInterval.Click
        ' Lower index means a shorter delay, and it stops at 1. The countdown restarts with the
        ' new delay even while paused.
        If _intervalIndex > 1 Then
            _intervalIndex -= 1
        End If
        Call ShowInterval()
        Call ResetTimer()
        Call UpdateWaitBar()
    End Sub

    Private Sub btnIncreaseInterval_Click(sender As System.Object, e As System.EventArgs) Handles btnIncreaseInterval.Click
        ' Stops at the slowest entry, key 5.
        If _intervalIndex < colIntervals.Count Then
            _intervalIndex += 1
        End If
        Call ShowInterval()
        Call ResetTimer()
        Call UpdateWaitBar()
    End Sub

    Private Sub picClose_Click(sender As System.Object, e As System.EventArgs) Handles picClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Releases the displayed image, then passes the changed filenames to the owner if it is a
    ''' frmBatchScan, and stores the speed for the next session.
    ''' </summary>
    Private Sub frmSlideshow_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        imgMain.Image = Nothing
        Application.DoEvents()

        If Not Me.Owner Is Nothing Then
            ' The owner is recognised by its form Name before the cast, so other owners receive
            ' nothing.
            If Me.Owner.Name = "frmBatchScan" Then
                Dim cont As frmBatchScan = Me.Owner
                cont.UpdateImages(colChanged)
            End If
        End If

        ' Saved as the numeric key that frmSlideshow_Load reads back with Val.
        AppOptions.SetOptionByWorkstation("slideshow_interval", _intervalIndex)
    End Sub

    Private Sub picMain_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Navigation reacts on mouse-down, then gives the new page a full interval.
    ''' </summary>
    Private Sub btnPrevPage_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnPrevPage.MouseDown
        Call LoadPrevPage()
        Call ResetTimer()
        Call UpdateWaitBar()
    End Sub

    Private Sub btnNextPage_MouseDown(sender As Object, e As MouseEventArgs) Handles btnNextPage.MouseDown
        Call LoadNextPage()
        Call ResetTimer()
        Call UpdateWaitBar()
    End Sub

    Public Sub MarkAsChanged(ByVal Filename As String)
        ' Duplicate keys would make Add throw, so each filename is recorded only once.
        If colChanged.Contains(Filename) = False Then
            colChanged.Add(Filename, Filename)
        End If
    End Sub

    Private Sub btnRotateRight_Click(sender As Object, e As EventArgs) Handles btnRotateRight.Click
        ' While playing, the edited page gets a full interval. The page is then reloaded so the
        ' view shows what was written to disk.
        If _isPlaying Then
            Call ResetTimer()
            Call UpdateWaitBar()
        End If

        Call Rotate(90)
        Call LoadImage(_currentPage)
    End Sub

    Private Sub btnRotateLeft_Click(sender As Object, e As EventArgs) Handles btnRotateLeft.Click
        If _isPlaying Then
            Call ResetTimer()
            Call UpdateWaitBar()
        End If

        Call Rotate(270)
        Call LoadImage(_currentPage)
    End Sub

    Private Sub btnDeskew_Click(sender As Object, e As EventArgs) Handles btnDeskew.Click
        If _isPlaying Then
            Call ResetTimer()
            Call UpdateWaitBar()
        End If

        Call Deskew()
        Call LoadImage(_currentPage)
    End Sub

    Private Sub btnRescan_Click(sender As Object, e As EventArgs) Handles btnRescan.Click
        ' Rescan pauses play instead of restarting the countdown, then shows the page again from
        ' its file.
        If _isPlaying Then
            Call TogglePlay()
        End If

        Call Rescan()
        Call LoadImage(_currentPage)
    End Sub

    Public Sub ResetTimer()
        _loadNextPageTime = Now.AddSeconds(colIntervals(_intervalIndex).Seconds)
    End Sub

    Public Sub Rescan()

    End Sub

    ''' <summary>
    ''' Pauses play so the timer can't change page while a rectangle is being drawn.
    ''' </summary>
    Private Sub RedactButton_Click(sender As Object, e As EventArgs) Handles RedactButton.Click
        If _isPlaying Then
            Call TogglePlay()
        End If
        SetImageMode(ImageMode.AnnRedact)
    End Sub

    ''' <summary>
    ''' Resets all mode flags, the cursor and the annotation interaction first, so each mode starts
    ''' clean. Select and Pan return early. Dilate, Erode and the highlight, hotspot and line modes
    ''' leave interaction off. Redaction starts drawing a rectangle, and the two region modes turn
    ''' on the rubber-band selector.
    ''' </summary>
    Public Sub SetImageMode(ByVal pImageMode As ImageMode)

        _creatingAnnotation = False
        _dilating = False
        _eroding = False

        Me.Cursor = Cursors.Default

        imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.None

        Select Case pImageMode
            Case ImageMode.SelectTool
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.Author
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.None
                Exit Sub
            Case ImageMode.PanTool
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.View
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Pan
                Exit Sub
            Case ImageMode.Dilate

            Case ImageMode.Erode

            Case ImageMode.AnnHighlight

            Case ImageMode.AnnHotspot

            Case ImageMode.AnnLine

            Case ImageMode.AnnRedact
                Dim redactionAnnotation As New Atalasoft.Annotate.UI.RectangleAnnotation()
                redactionAnnotation.Fill = _transparentRedactionBrush

                'Set MouseTool to None so that imgMain_MouseUp is not called immediately after the
                'mouse is up, which would end _creatingAnnotation
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.None
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.Author

                'Begin the drawing of the rectangle with the Annotations.CreateAnnotation method
                imgMain.Cursor = Cursors.Cross
                imgMain.Annotations.CreateAnnotation(redactionAnnotation, 0)
                ' Tells imgMain_MouseUp that the next release finishes this rectangle.
                _creatingAnnotation = True

            Case ImageMode.DilationRegion
                ' The selector is attached to the viewer so that a finished drag raises Changed.
                ' The flag set below tells that handler which operation to apply.
                RegionRectangleSelector.Active = True
                RegionRectangleSelector.Parent = imgMain
                imgMain.Selection = RegionRectangleSelector
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.View
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection
                _dilating = True

            Case ImageMode.ErosionRegion
                RegionRectangleSelector.Active = True
                RegionRectangleSelector.Parent = imgMain
                imgMain.Selection = RegionRectangleSelector
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.View
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection
                _eroding = True

        End Select

    End Sub

    ''' <summary>
    ''' Sets the fill of every rectangle annotation in the current layer, whichever tool drew it:
    ''' half-transparent when show is True, solid black otherwise. Nothing happens when there is no
    ''' current layer.
    ''' </summary>
    Private Sub SetRedactionViewMode(ByVal show As Boolean)
        If Not imgMain.Annotations.CurrentLayer Is Nothing Then
            For Each ann As Atalasoft.Annotate.UI.AnnotationUI In imgMain.Annotations.CurrentLayer.Items
                If TypeOf ann Is Atalasoft.Annotate.UI.RectangleAnnotation Then
                    If show Then
                        DirectCast(ann, Atalasoft.Annotate.UI.RectangleAnnotation).Fill = _transparentRedactionBrush
                    Else
                        DirectCast(ann, Atalasoft.Annotate.UI.RectangleAnnotation).Fill = _solidRedactionBrush
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub imgMain_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Delete
                ' see if there is an active annotation on the current image, and remove it
                If Not imgMain.Annotations.ActiveAnnotation Is Nothing Then
                    If TypeOf imgMain.Annotations.ActiveAnnotation Is Atalasoft.Annotate.UI.EmbeddedImageAnnotation Then
                        'Don't allow the deletion of EmbeddedImageAnnotations
                        Beep()
                        Exit Sub
                    End If
                    imgMain.Annotations.ActiveAnnotation.Remove()
                    ' The deletion is written to the file at once.
                    SaveWithAnnotations()
                End If
        End Select
    End Sub


    ''' <summary>
    ''' Mouse-down pauses play, so this handler decides what the release means. It finishes a
    ''' redaction and saves it, or does nothing during a region drag because
    ''' RegionRectangleSelector_Changed handles that. Otherwise it resumes playback, unless the user
    ''' paused with the button.
    ''' </summary>
    Private Sub imgMain_MouseUp(sender As Object, e As MouseEventArgs)

        If _creatingAnnotation Then
            SetImageMode(ImageMode.SelectTool)

            ' The newest item on layer 0 is taken to be the one just drawn; a text annotation
            ' enters edit mode straight away.
            If imgMain.Annotations.CountAnnotations > 0 Then
                Dim ann As Atalasoft.Annotate.UI.AnnotationUI = imgMain.Annotations.Layers(0).Items(imgMain.Annotations.Layers(0).Items.Count - 1)

                If TypeOf ann Is Atalasoft.Annotate.UI.TextAnnotation Then
                    _textAnnotation = DirectCast(ann, Atalasoft.Annotate.UI.TextAnnotation)
                    _textAnnotation.EditMode = True
                End If
            End If

            SaveWithAnnotations()
            _creatingAnnotation = False
            imgMain.Cursor = Cursors.Default
            ' The document's own page number of the frame shown, not the frame's place in the show.
            RaiseEvent AnnotationAdded(Images(_currentPage - 1).DocId, Images(_currentPage - 1).DocumentPage)
        ElseIf _dilating Then
            Exit Sub

        ElseIf _eroding Then
            Exit Sub

        ElseIf Not _isPlaying And (_hardStop = False) Then
            Call TogglePlay()
        End If

    End Sub

    ''' <summary>
    ''' Finds the first label whose DocID and PageNumber match the current frame. Its images go to
    ''' the page's embedded-image annotations in layer order: the first gets image 0, the second
    ''' image 1, and so on. With no matching label, the annotations keep whatever image they have.
    ''' </summary>
    Private Sub LoadBatchLabelImages()
        Dim batchLabel As BatchLabel = ( _
            From x In BatchScanParentForm.BatchLables _
            Where ( _
                x.DocID = Images(_currentPage - 1).DocId And _
                x.PageNumber = Images(_currentPage - 1).DocumentPage)).FirstOrDefault

        If batchLabel Is Nothing Then Exit Sub

        If imgMain.Annotations.Layers.Count = 0 Then
            imgMain.Annotations.Layers.Add(New Atalasoft.Annotate.UI.LayerAnnotation)
        End If

        Dim iCount As Integer = 0
        For Each ann As Object In imgMain.Annotations.Layers(0).Items
            If TypeOf ann Is Atalasoft.Annotate.UI.EmbeddedImageAnnotation Then
                Dim annBatchLabel As Atalasoft.Annotate.UI.EmbeddedImageAnnotation = ann
                annBatchLabel.Image = batchLabel.GetImage(BatchLabel.ImageType.Main, iCount)
                iCount += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disposes and detaches every embedded image on layer 0 before a new page loads. It returns
    ''' early when there is no image or no layer, and then forces a garbage collection.
    ''' </summary>
    Private Sub DestroyBatchLabelImages()

        If imgMain.Image Is Nothing OrElse imgMain.Annotations.Layers Is Nothing OrElse imgMain.Annotations.Layers.Count < 1 Then
            Exit Sub
        End If

        For Each ann As Object In imgMain.Annotations.Layers(0).Items
            If TypeOf ann Is Atalasoft.Annotate.UI.EmbeddedImageAnnotation Then
                Dim annBatchLabel As Atalasoft.Annotate.UI.EmbeddedImageAnnotation = ann
                Dim kImage As Atalasoft.Annotate.AnnotationImage = annBatchLabel.Image
                If Not kImage Is Nothing Then
                    kImage.Dispose()
                End If
                If Not annBatchLabel Is Nothing Then
                    annBatchLabel.Image = Nothing
                End If
            End If
        Next
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Detaches the embedded images, switches redactions to solid black, writes the annotations as
    ''' XMP into a Deflate-compressed TIFF over the current file, and records the filename. It then
    ''' restores the half-transparent fill and reattaches the images.
    ''' </summary>
    Private Sub SaveWithAnnotations()
        Dim batchLabels As New List(Of Atalasoft.Annotate.AnnotationImage)

        For Each ann As Object In imgMain.Annotations.Layers(0).Items
            If TypeOf ann Is Atalasoft.Annotate.UI.EmbeddedImageAnnotation Then
                Dim annoBatchLabel As Atalasoft.Annotate.UI.EmbeddedImageAnnotation = ann
                batchLabels.Add(annoBatchLabel.Image)
                annoBatchLabel.Image = Nothing
            End If
        Next

        Application.DoEvents()

        ' The file receives opaque black rectangles; the on-screen fill is restored after the
        ' write.
        Call SetRedactionViewMode(False)

        Dim xmp As New Atalasoft.Annotate.Formatters.XmpFormatter(System.Xml.Formatting.None, 0, True, True)
        Dim encoder As New Atalasoft.Imaging.Codec.TiffEncoder(Atalasoft.Imaging.Codec.TiffCompression.Deflate)

        'write out the annotations so they are loaded up properly when scrolling is used
        Dim imageFilename As String = Images.Item(_currentPage - 1).ImageFilename

        encoder.Xmp = imgMain.Annotations.Save(xmp)
        imgMain.Image.Save(imageFilename, encoder, Nothing)
        Call MarkAsChanged(imageFilename)

        Cursor = Cursors.Default

        SetRedactionViewMode(True)

        ' Images are handed back first-in, first-out, in the same item order they were taken. This
        ' relies on the layer's items not being reordered during the save.
        For Each ann As Object In imgMain.Annotations.Layers(0).Items
            If TypeOf ann Is Atalasoft.Annotate.UI.EmbeddedImageAnnotation Then
                Dim annoBatchLabel As Atalasoft.Annotate.UI.EmbeddedImageAnnotation = ann
                If batchLabels.Count >= 1 Then
                    annoBatchLabel.Image = batchLabels(0)
                    batchLabels.RemoveAt(0)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves, resizes and rotations are written to the file as soon as they finish.
    ''' </summary>
    Private Sub imgMain_AnnotationMoved(sender As Object, e As Atalasoft.Annotate.AnnotationEventArgs)
        SaveWithAnnotations()
    End Sub

    ''' <summary>
    ''' Pauses play as soon as an annotation starts to move.
    ''' </summary>
    Private Sub imgMain_AnnotationMoving(sender As Object, e As Atalasoft.Annotate.AnnotationEventArgs)
        If _isPlaying Then
            Call TogglePlay()
        End If
    End Sub

    Private Sub imgMain_AnnotationResized(sender As Object, e As Atalasoft.Annotate.AnnotationEventArgs)
        SaveWithAnnotations()
    End Sub

    Private Sub imgMain_AnnotationRotated(sender As Object, e As Atalasoft.Annotate.AnnotationEventArgs)
        SaveWithAnnotations()
    End Sub

    ''' <summary>
    ''' Any press on the image pauses play; imgMain_MouseUp may resume it on release.
    ''' </summary>
    Private Sub imgMain_MouseDown(sender As Object, e As MouseEventArgs)
        If _isPlaying Then
            Call TogglePlay()
        End If
    End Sub

    Private Sub LightenButton_Click(sender As Object, e As EventArgs) Handles LightenButton.Click
        If _isPlaying Then
            Call TogglePlay()
        End If
        ' Lighten runs erosion on a selected region, and Darken below runs dilation.
        SetImageMode(ImageMode.ErosionRegion)
    End Sub

    Private Sub DarkenButton_Click(sender As Object, e As EventArgs) Handles DarkenButton.Click
        If _isPlaying Then
            Call TogglePlay()
        End If
        SetImageMode(ImageMode.DilationRegion)
    End Sub

    ''' <summary>
    ''' Stops autoscroll. A selection with positive width and height gets the pending operation; an
    ''' empty or zero-size drag applies nothing. The selector is cancelled either way, and
    ''' SelectTool clears the flags.
    ''' </summary>
    Private Sub RegionRectangleSelector_Changed(sender As Object, e As Atalasoft.Imaging.WinControls.RubberbandEventArgs)
        Dim selector As Atalasoft.Imaging.WinControls.RectangleSelection = sender

        If AutoScrollTimer.Enabled Then
            AutoScrollTimer.Enabled = False
        End If

        If Not selector.Bounds.IsEmpty _
            And selector.Bounds.Width > 0 _
            And selector.Bounds.Height > 0 Then
            If _dilating Then
                DilateSelection()
                RegionRectangleSelector.Cancel()
                _dilating = False
            ElseIf _eroding Then
                ErodeSelection()
                RegionRectangleSelector.Cancel()
                _eroding = False
            End If
        Else
            RegionRectangleSelector.Cancel()
        End If
        SetImageMode(ImageMode.SelectTool)

    End Sub

    Private Sub AutoScrollTimer_Tick(sender As Object, e As EventArgs) Handles AutoScrollTimer.Tick
        AutoScrollSelection()
    End Sub

    ''' <summary>
    ''' When the cursor is past an edge of the viewer and the image extends beyond that edge, the
    ''' scroll position shifts by the cursor's overshoot. Example: viewer 800 wide, cursor at X 830,
    ''' image right edge at 1200 gives scrollX = -30.
    ''' </summary>
    Public Sub AutoScrollSelection()
        Dim mouseWindowPos As Point = imgMain.PointToClient(Windows.Forms.Control.MousePosition)
        Dim scrollX As Integer = 0
        Dim scrollY As Integer = 0


        If mouseWindowPos.X > imgMain.Width _
             And imgMain.ImageRectangle.Right > imgMain.Width _
        Then
            scrollX = -(mouseWindowPos.X - imgMain.Width)
        ElseIf mouseWindowPos.X < 0 _
            And imgMain.ImageRectangle.Left < 0 _
        Then
            scrollX = Math.Abs(mouseWindowPos.X)
        End If

        If mouseWindowPos.Y > imgMain.Height _
             And imgMain.ImageRectangle.Bottom > imgMain.Height _
        Then
            scrollY = -(mouseWindowPos.Y - imgMain.Height)
        ElseIf mouseWindowPos.Y < 0 _
            And imgMain.ImageRectangle.Top < 0 _
        Then
            scrollY = Math.Abs(mouseWindowPos.Y)
        End If

        If scrollX <> 0 _
            Or scrollY <> 0 Then
            imgMain.ScrollPosition = New Point( _
                                        imgMain.ScrollPosition.X + scrollX, _
                                        imgMain.ScrollPosition.Y + scrollY _
                          )
        End If
    End Sub

    ''' <summary>
    ''' The first time the drag leaves the viewer, it scrolls once at once and then every 50 ms.
    ''' Coming back inside stops the timer.
    ''' </summary>
    Private Sub RegionRectangleSelector_Changing(sender As Object, e As Atalasoft.Imaging.WinControls.RubberbandEventArgs)
        Dim mouseWindowPos As Point = imgMain.PointToClient(Windows.Forms.Control.MousePosition)


        If mouseWindowPos.X > imgMain.Width _
            Or mouseWindowPos.X < 0 _
            Or mouseWindowPos.Y > imgMain.Height _
            Or mouseWindowPos.Y < 0 _
        Then
            If Not AutoScrollTimer.Enabled Then
                AutoScrollSelection()
                AutoScrollTimer.Interval = 50
                AutoScrollTimer.Enabled = True
            End If
        Else
            AutoScrollTimer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The wheel changes only the vertical scroll position, capped at 0. Example: Y -100 with delta
    ''' +120 gives +20, which becomes 0; delta -120 gives -220.
    ''' </summary>
    Private Sub imgMain_MouseWheel(sender As Object, e As Windows.Forms.MouseEventArgs)
        Dim scrollX As Integer = imgMain.ScrollPosition.X
        Dim scrollY As Integer = imgMain.ScrollPosition.Y
        scrollY += e.Delta

        If scrollY > 0 Then
            scrollY = 0
        End If

        imgMain.ScrollPosition = New Point(scrollX, scrollY)
    End Sub

    ''' <summary>
    ''' Undoes the latest dilate or erode and saves, so the file matches the screen. The list is
    ''' cleared on each page load, so only this page's edits can be undone.
    ''' </summary>
    Private Sub UndoLast()
        If imgMain.Undos.Count > 0 Then
            imgMain.Undos.Undo()
            SaveWithAnnotations()
        End If
    End Sub

    ''' <summary>
    ''' Records an undo point before the image is replaced, then darkens the selected region,
    ''' repaints and saves.
    ''' </summary>
    Private Sub DilateSelection()
        Dim morphodc As New Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentCommand(Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentMode.Dilate)
        imgMain.Undos.Add("Dilate Image", True)
        imgMain.Image = DoMorpho(morphodc, imgMain.Image, RegionRectangleSelector.Bounds)
        imgMain.Update()
        SaveWithAnnotations()
    End Sub

    ''' <summary>
    ''' Same as DilateSelection, but erodes the selected region.
    ''' </summary>
    Private Sub ErodeSelection()
        Dim morphodc As New Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentCommand(Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentMode.Erode)
        imgMain.Undos.Add("Erode Image", True)
        imgMain.Image = DoMorpho(morphodc, imgMain.Image, RegionRectangleSelector.Bounds)
        imgMain.Update()
        SaveWithAnnotations()
    End Sub

    ''' <summary>
    ''' Crops the region, applies the morphology command to the crop alone, and overlays the result
    ''' on the original at the region's top-left corner, so pixels outside the region stay
    ''' unchanged. Example: region (100, 50, 200, 80) processes a 200×80 crop and pastes it back at
    ''' (100, 50). Only the crop is disposed here.
    ''' </summary>
    Private Function DoMorpho(ByRef morpho As Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentCommand, ByRef origImg As Atalasoft.Imaging.AtalaImage, ByVal regionOfInterest As Rectangle) As Atalasoft.Imaging.AtalaImage
        Dim returnedImage As Atalasoft.Imaging.AtalaImage = Nothing
        Dim cropCommand As New Atalasoft.Imaging.ImageProcessing.CropCommand()
        cropCommand.CropRect = regionOfInterest

        Dim croppedImg = cropCommand.Apply(origImg).Image
        Dim dilatedImg = morpho.Apply(croppedImg).Image

        Dim overlayCommand As New Atalasoft.Imaging.ImageProcessing.OverlayCommand(dilatedImg, New Point(regionOfInterest.Location))
        returnedImage = overlayCommand.Apply(origImg).Image
        croppedImg.Dispose()
        Return returnedImage
    End Function

End Class
End Namespace
