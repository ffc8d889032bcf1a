' Lets the user browse a tree of historical index listings stored in the database, view the page
' images of a leaf listing, and search documents by vol/cert, book, page and document number.
' Choosing a listing calls SelectItem, which uses LoadListing to tell a branch from a leaf. A
' branch replaces the list with its children and adds a breadcrumb button, kept in both
' SelectorFlowPanel and _showingParents. A leaf goes through LoadImages into _currentImages. Page
' changes from keys and from the image control all pass through DisplayImage, which records
' _currentPageIndex for later navigation and for printing.
Imports Atalasoft.Imaging
Namespace BrateNo
Public Class HistoricalIndexForm
    ''' <summary>
    ''' Number given to the next breadcrumb button. It only ever increases, so Index values stay in
    ''' creation order after buttons are removed, and ParentClicked's "&gt;= index" test depends on
    ''' that.
    ''' </summary>
    Dim _nextIndex As Integer = 0
    ''' <summary>
    ''' Breadcrumb buttons currently in SelectorFlowPanel, kept in the order they were added.
    ''' </summary>
    Dim _showingParents As New List(Of HistoricalIndexButtonUserControl)
    ''' <summary>
    ''' Zero-based position in _currentImages of the page on screen. Only DisplayImage sets it.
    ''' </summary>
    Dim _currentPageIndex As Integer
    Dim _currentImages As List(Of HistoricalIndexImage)
    ''' <summary>
    ''' Cache behind ImagePath, where Nothing means not yet computed. LoadImages resets it so the
    ''' option is read again for each listing.
    ''' </summary>
    Dim _imagePath As String = Nothing

    ''' <summary>
    ''' Base image folder, always ending in a backslash so a relative path can be appended. An
    ''' option of "D:\Res" gives "D:\Res\Images\". An empty option gives the startup folder followed
    ''' by "\Images\".
    ''' </summary>
    Private ReadOnly Property ImagePath() As String
        Get
            If _imagePath Is Nothing Then
                _imagePath = AppOptions.GetOption("resource_path")
                If _imagePath = "" Then
                    _imagePath = Application.StartupPath & "\Images\"
                Else
                    _imagePath &= "\Images\"
                End If
            End If
            Return _imagePath
        End Get
    End Property

    ''' <summary>
    ''' PageDown and PageUp step one page. DisplayImage wraps past either end, so stepping past the
    ''' last page shows the first.
    ''' </summary>
    Private Sub HistoricalIndexForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.PageDown
                DisplayImage(_currentPageIndex + 1)
                e.Handled = True
            Case Keys.PageUp
                DisplayImage(_currentPageIndex - 1)
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Loads the top-level listings and the search fields. No image is shown yet, so the image
    ''' tools start disabled.
    ''' </summary>
    Private Sub HistoricalIndexForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim volBookSep As Boolean
        LoadListing(Nothing)

        SetImageToolsVisibility()
        SetImageToolsEnabled(False)
        ImageControl.LoadZoomRates()

        BookLabel.Text = modMain.BookLabel & ":"
        PageLabel.Text = modMain.PageLabel & ":"
        volBookSep = ShowVolCert
        VolCertComboBox.Visible = volBookSep
        VolCertLabel.Visible = volBookSep
        ' With vol/cert hidden, its column gets 0% and book and page share the row equally.
        If Not volBookSep Then
            'handle spacing
            BookPageLayoutPanel.ColumnStyles.Clear()
            BookPageLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 0.0!))
            BookPageLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
            BookPageLayoutPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Else
            VolCertLabel.Text = modMain.VolCertLabel & ":"
        End If
        ' Vol/certs must be loaded before books, because LoadBooks filters on
        ' VolCertComboBox.Text.
        LoadVolCerts()
        LoadBooks()

        ' Only highlights the first listing. Images are not loaded until it is clicked or chosen
        ' with Enter.
        If CurrentListingListView.Items.Count > 0 Then
            CurrentListingListView.Items(0).Selected = True
            CurrentListingListView.Items(0).Focused = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the vol/cert box with distinct, sorted, non-empty values. The leading blank entry
    ''' means any vol/cert, because the searches skip a field whose text is empty.
    ''' </summary>
    Private Sub LoadVolCerts()
        Using sdc As New ServerDataDC
            Dim cs = From di In sdc.DocInstruments
                     Where di.VolCert IsNot Nothing And di.VolCert <> ""
                     Order By di.VolCert
                     Select di.VolCert Distinct
            VolCertComboBox.Items.Clear()
            VolCertComboBox.Items.Add("")
            For Each s In cs.ToList
                VolCertComboBox.Items.Add(s)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Lists the distinct books, restricted to the chosen vol/cert unless the box is blank. It runs
    ''' again each time the vol/cert selection changes.
    ''' </summary>
    Private Sub LoadBooks()
        Using sdc As New ServerDataDC
            Dim bs = From di In sdc.DocInstruments
                     Where di.Book IsNot Nothing And di.Book <> "" _
                     And If(VolCertComboBox.Text = "", True, di.VolCert = VolCertComboBox.Text)
                     Order By di.Book
                     Select di.Book Distinct

            BookComboBox.Items.Clear()
            BookComboBox.Items.Add("")
            For Each s In bs.ToList
                BookComboBox.Items.Add(s)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Hides the editing, annotation and selection tools and their separators, leaving the viewer
    ''' for browsing only.
    ''' </summary>
    Private Sub SetImageToolsVisibility()
        ImageControl.ErodeToolstripButton.Visible = False
        ImageControl.DilateToolstripButton.Visible = False

        ImageControl.tsbRemoveBorders.Visible = False
        ImageControl.tsbDespeckle.Visible = False
        ImageControl.tsbDeskew.Visible = False
        ImageControl.tsbTextAnn.Visible = False
        ImageControl.tsbRedact.Visible = False
        ImageControl.tsbCopyText.Visible = False
        ImageControl.tsbCopySelection.Visible = False
        ImageControl.tsbSelect.Visible = False

        'disable image edit-image extension's pop up menu
        ImageControl.miImagePopInsertBefore.Visible = False
        ImageControl.miImagePopInsertAfter.Visible = False
        ImageControl.miImagePopReplace.Visible = False
        ImageControl.miImagePopDeleteImage.Visible = False
        ImageControl.miImagePopDeskew.Visible = False
        ImageControl.miImagePopDespeckle.Visible = False
        ImageControl.miImagePopSetType.Visible = False
        ImageControl.CorrectionToolSeparator.Visible = False
        ImageControl.RotateToolSeparator.Visible = False
        ImageControl.ImageAdditionToolSeparator.Visible = False
        ImageControl.TypeToolSeparator.Visible = False
        ImageControl.ToolStripButtonCropImage.Visible = False
    End Sub

    ''' <summary>
    ''' Turned on only while a real page image is displayed, and off for the not-found placeholder
    ''' or an empty viewer.
    ''' </summary>
    Private Sub SetImageToolsEnabled(ByVal setEnable As Boolean)
        ImageControl.tsbRubberband.Enabled = setEnable
        ImageControl.tsbPreviousImage.Enabled = setEnable
        ImageControl.tsbNextImage.Enabled = setEnable
        ImageControl.tscZoom.Enabled = setEnable
        ImageControl.tsbRotateLeft.Enabled = setEnable
        ImageControl.tsbRotateRight.Enabled = setEnable
        ImageControl.tsbHand.Enabled = setEnable
        tbbPrint.Enabled = setEnable
    End Sub

    ''' <summary>
    ''' Fills the list with the children of parentId, or with the top level when parentId is
    ''' Nothing. It returns False and leaves the list as it was when no visible child exists, which
    ''' SelectItem uses to treat the listing as a leaf.
    ''' </summary>
    Private Function LoadListing(ByVal parentId As System.Nullable(Of Integer)) As Boolean
        Dim showRestricted As Boolean
        Dim anyListItems As Boolean
        Dim listings As IOrderedQueryable(Of HistoricalIndexListing)
        Using sdc As New ServerDataDC
            showRestricted = CurrentUser.HasRights("view_restricted_historical_index")
            If parentId Is Nothing Then
                listings = From hil In sdc.HistoricalIndexListings Where hil.ParentID Is Nothing Order By hil.Name
            Else
                ' A null ParentID makes the comparison Nothing, and If(..., False) turns that into
                ' False, so those rows are excluded.
                listings = From hil In sdc.HistoricalIndexListings Where If(hil.ParentID = parentId, False) Order By hil.Name
            End If
            ' Without the view_restricted_historical_index right, only listings whose Restricted
            ' is null or False remain.
            If Not showRestricted Then
                listings = From x In listings Where Not x.Restricted.HasValue OrElse Not x.Restricted.Value Or x.Restricted Is Nothing
            End If
            ' Checked before clearing, so selecting a leaf keeps the current list on screen.
            anyListItems = listings.Any
            If anyListItems Then
                CurrentListingListView.Items.Clear()
                CurrentListingListView.BeginUpdate()
                For Each listing In listings.ToList
                    Dim lvi As New ListViewItem
                    lvi.Tag = listing
                    lvi.Text = listing.Name
                    CurrentListingListView.Items.Add(lvi)
                Next
                CurrentListingListView.EndUpdate()
                Return True
            End If
            Return False
        End Using
    End Function

    ''' <summary>
    ''' Loads the listing's images ordered by page number and shows the first one, or clears the
    ''' viewer when there are none. The zoom comes from the workstation's default_zoom option, or
    ''' fits the page to its width when that option is empty.
    ''' </summary>
    Private Sub LoadImages(ByVal listingId As Integer)
        Using sdc As New ServerDataDC
            _currentImages = (From hii In sdc.HistoricalIndexImages Where hii.HistoricalIndexListingID = listingId Order By hii.PageNumber).ToList
            If _currentImages Is Nothing OrElse _currentImages.Count = 0 Then
                ClearImages()
            Else
                Dim zoomText As String
                ' Forces ImagePath to read the resource_path option again.
                _imagePath = Nothing
                DirectCast(ImageControl.imgMain, Atalasoft.Imaging.WinControls.ImageViewer).AntialiasDisplay =
            Atalasoft.Imaging.WinControls.AntialiasDisplayMode.Full

                zoomText = AppOptions.GetOptionByWorkstation("default_zoom")
                If zoomText <> "" Then
                    ImageControl.tscZoom.Text = zoomText
                    ImageControl.ZoomImage()
                Else
                    ImageControl.imgMain.AutoZoom = WinControls.AutoZoomMode.FitToWidth
                    ImageControl.tscZoom.Text = "Page Width"
                End If
                ImageControl.imgMain.MouseTool = WinControls.MouseToolType.Selection
                ' Processes pending window messages before the first page is loaded.
                Application.DoEvents()
                DisplayImage(0)
            End If
            ' Drag mode is set whether or not any images were found.
            ImageControl.SetImageMode(ImageMode.Drag)
        End Using
    End Sub

    ''' <summary>
    ''' Wraps the index and shows that page. With 5 images, an index of 5 becomes 0, -1 becomes 4,
    ''' and index 2 shows "3 of 5". A missing file is replaced by a placeholder drawn at 100% zoom,
    ''' centred, with the tools disabled. Either way the view scrolls back to the top-left.
    ''' </summary>
    Private Sub DisplayImage(ByVal imageIndex As Integer)
        If _currentImages Is Nothing OrElse _currentImages.Count = 0 Then
            'do nothing
        Else
            If imageIndex < 0 Then imageIndex = _currentImages.Count - 1
            If imageIndex >= _currentImages.Count Then imageIndex = 0
            _currentPageIndex = imageIndex
            ImageControl.tstCurrentImage.Text = "" & CStr(imageIndex + 1) & " of " & _currentImages.Count
            Dim path As String = ImagePath & _currentImages(_currentPageIndex).RelativePath & "\" & _currentImages(_currentPageIndex).Filename
            If IO.File.Exists(path) Then
                ImageControl.imgMain.Image = SafeLoadImage(path)
                ImageControl.ZoomImage()
                SetImageToolsEnabled(True)
            Else
                ImageControl.imgMain.Image = Atalasoft.Imaging.AtalaImage.FromBitmap(GetImageNotFound(path))
                ImageControl.imgMain.AutoZoom = WinControls.AutoZoomMode.None
                ImageControl.imgMain.Centered = True
                ImageControl.imgMain.Zoom = 1
                SetImageToolsEnabled(False)
            End If
            ImageControl.imgMain.ScrollPosition = New Point(0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Opens with FileShare.ReadWrite, so a file that another process holds open for writing can
    ''' still be read. It returns Nothing when the file does not exist.
    ''' </summary>
    Private Function SafeLoadImage(ByVal fileName As String) As Atalasoft.Imaging.AtalaImage
        Dim img As Atalasoft.Imaging.AtalaImage = Nothing
        If IO.File.Exists(fileName) Then
            Using fs As New System.IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                img = New Atalasoft.Imaging.AtalaImage(fs)
                fs.Close()
            End Using
        End If
        Return img
    End Function

    ''' <summary>
    ''' Removes the clicked breadcrumb and every later one, since their Index is at least index. It
    ''' walks backwards so RemoveAt does not shift entries still to be visited. It then reloads the
    ''' level that contains the clicked listing, which is its parent's children, and clears the
    ''' viewer.
    ''' </summary>
    Private Sub ParentClicked(ByVal parentListing As HistoricalIndexListing, ByVal index As Integer)
        For i = _showingParents.Count - 1 To 0 Step -1
            If _showingParents(i).Index >= index Then
                SelectorFlowPanel.Controls.Remove(_showingParents(i))
                _showingParents(i).Dispose()
                _showingParents.RemoveAt(i)
            End If
        Next
        LoadListing(parentListing.ParentID)
        ClearImages()
        If CurrentListingListView.Items.Count > 0 Then
            CurrentListingListView.Items(0).Selected = True
            CurrentListingListView.Items(0).Focused = True
        End If
    End Sub

    ''' <summary>
    ''' Sends every image of the current listing to the print dialog in page-number order, each with
    ''' a 1-based Index. SelectedPage is 1-based as well, hence the +1.
    ''' </summary>
    Private Sub tbbPrint_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrint.ItemClick
        Using PrintForm As New frmPrintImage
            Dim i As Integer = 0
            For Each image In _currentImages
                i += 1
                Dim pii As New BrateNo.Common.POCO.PrintImageInfo
                pii.ImagePath = ImagePath & image.RelativePath & "\" & image.Filename
                pii.IsPrivate = False
                pii.IsExtra = False
                pii.PageNumber = image.PageNumber
                pii.Index = i
                PrintForm._Images.Add(pii)
            Next
            PrintForm.SelectedPage = _currentPageIndex + 1
            PrintForm.ShowAnnotations = False
            PrintForm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Empties the viewer, disables the image tools and blanks the page counter.
    ''' </summary>
    Private Sub ClearImages()
        DirectCast(ImageControl.imgMain, Atalasoft.Imaging.WinControls.WorkspaceViewer).Images.Clear()
        SetImageToolsEnabled(False)
        ImageControl.tstCurrentImage.Text = ""
    End Sub

    Private Sub ImageControl_LoadNextPage() Handles ImageControl.LoadNextPage
        DisplayImage(_currentPageIndex + 1)
    End Sub

    ''' <summary>
    ''' The control passes a 1-based page number, which is converted to zero-based with wrapping.
    ''' With 5 images, page 0 maps to 4 and page 6 maps to 0.
    ''' </summary>
    Private Sub ImageControl_LoadPage(page As Integer) Handles ImageControl.LoadPage
        Dim newPage As Integer = page - 1
        If newPage < 0 Then
            newPage = _currentImages.Count - 1
        ElseIf newPage >= _currentImages.Count Then
            newPage = 0
        End If
        DisplayImage(newPage)
    End Sub

    Private Sub ImageControl_LoadPreviousPage() Handles ImageControl.LoadPreviousPage
        DisplayImage(_currentPageIndex - 1)
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        DoSearch()
    End Sub

    ''' <summary>
    ''' Each blank search field is ignored through If(text = "", True, ...). A single matching DocID
    ''' opens that document directly, no match shows NoMatchesLabel, and several matches open the
    ''' document search form with the same criteria.
    ''' </summary>
    Private Sub DoSearch()
        Me.Cursor = Cursors.WaitCursor
        Using sdc As New ServerDataDC
            Dim docIds = (From d In sdc.Documents Join di In sdc.DocInstruments On d.DocID Equals di.DocID
                         Where If(VolCertComboBox.Text = "", True, di.VolCert = VolCertComboBox.Text) And
                               If(BookComboBox.Text = "", True, di.Book = BookComboBox.Text) And
                               If(PageTextBox.Text = "", True, di.Page = PageTextBox.Text) And
                               If(DocumentNumberTextBox.Text = "", True, d.DocNumber = DocumentNumberTextBox.Text)
                         Select di.DocID)
            If docIds.Count = 1 Then
                OpenDocument(docIds.First, DocOpenSource.Search, Me, False)
            ElseIf docIds.Count = 0 Then
                NoMatchesLabel.Visible = True
            Else
                ' Restored before the search form opens, because the final reset only runs after
                ' this block ends.
                Me.Cursor = Cursors.Default

                Dim frm As New frmDocSearch
                frm.MdiParent = MdiParent
                frm.Show()
                ' Lets the new form finish loading before its criteria controls are filled and the
                ' search runs.
                Application.DoEvents()
                frm.DocumentSearch1.SearchCriteria1.VolCert.Text = VolCertComboBox.Text
                frm.DocumentSearch1.SearchCriteria1.Book.Text = BookComboBox.Text
                frm.DocumentSearch1.SearchCriteria1.Page.MaskedText = PageTextBox.Text
                frm.DocumentSearch1.SearchCriteria1.DocNumberFrom.MaskedText = DocumentNumberTextBox.Text
                ' The search runs across all departments and is forced to show results even when
                ' there is only one.
                frm.DocumentSearch1.SearchCriteria1.DeptList.Text = "All Departments"
                frm.DocumentSearch1.ForceShowSingle = True
                frm.DocumentSearch1.CallSearch()
            End If
        End Using
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub VolCertComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VolCertComboBox.SelectedIndexChanged
        LoadBooks()
    End Sub

    ''' <summary>
    ''' Enter in any search field runs the search. SuppressKeyPress stops the key from also reaching
    ''' the control.
    ''' </summary>
    Private Sub SearchFields_KeyDown(sender As Object, e As KeyEventArgs) Handles VolCertComboBox.KeyDown, DocumentNumberTextBox.KeyDown, BookComboBox.KeyDown, PageTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            DoSearch()
        End If
    End Sub

    Private Sub ClearButton_Click(sender As Object, e As EventArgs) Handles ClearButton.Click
        DocumentNumberTextBox.Text = ""
        VolCertComboBox.Text = ""
        BookComboBox.Text = ""
        PageTextBox.Text = ""
        NoMatchesLabel.Visible = False
    End Sub

    Private Sub CurrentListingListView_Click(sender As Object, e As EventArgs) Handles CurrentListingListView.Click
        SelectItem()
    End Sub

    ''' <summary>
    ''' Up and Down move the selection by hand. They beep at either end or when nothing is selected.
    ''' A leaf (a listing with no children) shows its images at once, while a branch opens only on
    ''' Enter or a click. Setting e.Handled keeps the ListView from moving the selection a second
    ''' time.
    ''' </summary>
    Private Sub CurrentListingListView_KeyDown(sender As Object, e As KeyEventArgs) Handles CurrentListingListView.KeyDown
        If e.KeyCode = Keys.Enter Then
            SelectItem()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            If CurrentListingListView.SelectedIndices.Count = 0 OrElse
            (e.KeyCode = Keys.Up And CurrentListingListView.SelectedIndices(0) = 0) OrElse
            (e.KeyCode = Keys.Down And CurrentListingListView.SelectedIndices(0) = CurrentListingListView.Items.Count - 1) Then
                Beep()
            Else
                Dim listingId As Integer
                Dim currentSelection As Integer = CurrentListingListView.SelectedIndices(0)
                CurrentListingListView.SelectedItems.Clear()
                If e.KeyCode = Keys.Up Then
                    CurrentListingListView.Items(currentSelection - 1).Selected = True
                ElseIf e.KeyCode = Keys.Down Then
                    CurrentListingListView.Items(currentSelection + 1).Selected = True
                End If
                listingId = DirectCast(CurrentListingListView.SelectedItems(0).Tag, HistoricalIndexListing).HistoricalIndexListingID
                If Not HasChildren(listingId) Then
                    LoadImages(listingId)
                End If
            End If
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageDown Then
            DisplayImage(_currentPageIndex + 1)
            e.Handled = True
        ElseIf e.KeyCode = Keys.PageUp Then
            DisplayImage(_currentPageIndex - 1)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' True when any listing has listingId as its parent. The null-parent rule matches
    ''' LoadListing's.
    ''' </summary>
    Private Function HasChildren(ByVal listingId As Integer) As Boolean
        Using sdc As New ServerDataDC
            Return (From hil As HistoricalIndexListing In sdc.HistoricalIndexListings Where If(hil.ParentID = listingId, False)).Any
        End Using
    End Function

    ''' <summary>
    ''' A listing with children becomes the new list level and gets a breadcrumb button. The first
    ''' button gets a larger top margin. A listing without visible children has its images loaded
    ''' instead.
    ''' </summary>
    Private Sub SelectItem()
        If CurrentListingListView.SelectedItems.Count = 0 Then
            Exit Sub
        Else
            Dim listing As HistoricalIndexListing = DirectCast(CurrentListingListView.SelectedItems(0).Tag, HistoricalIndexListing)
            If LoadListing(listing.HistoricalIndexListingID) Then
                Dim hiw As New HistoricalIndexButtonUserControl
                hiw.CurrentListing = listing
                hiw.Index = _nextIndex
                hiw.Text = listing.Name
                ' ParentClicked receives the button's listing and Index when the breadcrumb is
                ' clicked.
                AddHandler hiw.Clicked, AddressOf ParentClicked
                If _showingParents.Count = 0 Then
                    hiw.Margin = New System.Windows.Forms.Padding(1, 6, 1, 1)
                End If
                _nextIndex += 1
                _showingParents.Add(hiw)
                SelectorFlowPanel.Controls.Add(hiw)
                ClearImages()
                If CurrentListingListView.Items.Count > 0 Then
                    CurrentListingListView.Items(0).Selected = True
                    CurrentListingListView.Items(0).Focused = True
                End If
            Else
                LoadImages(listing.HistoricalIndexListingID)
            End If
        End If
    End Sub
End Class
End Namespace
