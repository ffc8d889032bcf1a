Imports System.IO

Namespace BrateNo
''' <summary>
''' Scanning into the document: Scan (the toolbar's and the Document menu's) adds the pages scanned
''' after the last page; Insert Before/After (the thumbnails' and the viewer's menus) puts them before
''' or after the page shown. The pages wait as temp files (dtImages rows marked New) until the
''' document is saved, which stores them as its images.
''' </summary>
Partial Public Class frmDocument

    Private WithEvents twainDoc As Atalasoft.Twain.Acquisition
    ''' <summary>The page (1-based) the next page scanned becomes.</summary>
    Private _scanPage As Integer

    Private Sub tbbScan_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbScan.ItemClick, tbbScanMenu.ItemClick
        ScanPages(iTotalImages + 1)
    End Sub

    Private Sub InsertBefore_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbbThumbInsertBefore.Click
        ScanPages(Math.Max(iCurrentImage, 1))
    End Sub

    Private Sub InsertAfter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbbThumbInsertAfter.Click
        ScanPages(iCurrentImage + 1)
    End Sub

    ''' <summary>Scans into an unlocked document, the pages from <paramref name="page"/> on.</summary>
    Private Sub ScanPages(ByVal page As Integer)
        If mLocked Then Exit Sub
        _scanPage = page
        If twainDoc Is Nothing Then twainDoc = New Atalasoft.Twain.Acquisition With {.Parent = Me}
        twainDoc.Acquire()
    End Sub

    ''' <summary>The page goes to a temp file and into dtImages at its place; the pages from there on move up one.</summary>
    Private Sub twainDoc_ImageAcquired(ByVal sender As Object, ByVal e As Atalasoft.Twain.AcquireEventArgs) Handles twainDoc.ImageAcquired
        Dim sFilename As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString & ".tif")
        ' Through the program's TIFF encoder, which keeps the page's resolution (Mono's framework encoder writes none).
        Atalasoft.Imaging.AtalaImage.FromBitmap(e.Image).Save(sFilename, New Atalasoft.Imaging.Codec.TiffEncoder(), Nothing)
        e.Image.Dispose()
        For Each dr As DataRow In dtImages.Rows
            If Val(dr!Page) >= _scanPage Then dr!Page = Val(dr!Page) + 1
        Next
        Dim drNew As DataRow = dtImages.NewRow
        drNew!Filename = Path.GetFileName(sFilename)
        drNew!Path = Path.GetDirectoryName(sFilename)
        drNew!Page = _scanPage
        drNew!ImageTypeID = 1
        drNew!Status = "new"
        drNew!New = True
        dtImages.Rows.InsertAt(drNew, _scanPage - 1)
        _scanPage += 1
        iTotalImages = dtImages.Rows.Count
        bDirty = True
    End Sub

    ''' <summary>The last page scanned is shown.</summary>
    Private Sub twainDoc_AcquireFinished(ByVal sender As Object, ByVal e As EventArgs) Handles twainDoc.AcquireFinished
        LoadImage(_scanPage - 1, False, True, True)
        UpdateCurrentImage()
        If bThumbsLoaded Then LoadThumbs()
    End Sub

    ''' <summary>
    ''' Stores the pages scanned since the document was opened as its images (Images rows and files
    ''' named by page) and deletes their temp files. A stored page moved by an insert, a deletion or a
    ''' move up/down takes its new page number, in its file name too; the files renamed are first set
    ''' aside under a passing name, so no name is taken twice.
    ''' </summary>
    Private Sub _SaveImages()
        If Not dtImages.Rows.Cast(Of DataRow).Any(Function(r) CBool(r!New)) AndAlso colImagesToDelete.Count = 0 AndAlso Not _pagesMoved Then Exit Sub
        _pagesMoved = False
        Dim sImagesPath As String = AppOptions.GetOption("resource_path") & "\Images\"
        Using db As New ServerDataDC(SqlConnectionString)
            Dim row As Document = db.Documents.First(Function(d) d.DocID = lDocID)
            Dim autoDoc As New Automation.Documents.Document With {.DocID = row.DocID, .DocNumber = row.DocNumber,
                .DepartmentID = If(row.DepartmentID, 0), .RecordDateTime = row.RecordDateTime}
            Dim kept = dtImages.Rows.Cast(Of DataRow).Where(Function(r) Not CBool(r!New))
            Dim storedOf As Func(Of DataRow, Image) = Function(r) db.Images.First(Function(i) i.ImageID = CInt(r!ImageID))
            Dim moved = kept.Where(Function(r) storedOf(r).PageNumber <> CInt(r!Page)).ToList()
            For Each dr As DataRow In moved
                Dim stored As Image = storedOf(dr)
                File.Move(sImagesPath & stored.RelativePath & "\" & stored.Filename, sImagesPath & stored.RelativePath & "\" & stored.Filename & ".moving")
            Next
            For Each dr As DataRow In moved
                Dim stored As Image = storedOf(dr)
                Dim sFilename As String = row.DocNumber & "-" & CInt(dr!Page).ToString("0000") & ".tif"
                File.Move(sImagesPath & stored.RelativePath & "\" & stored.Filename & ".moving", sImagesPath & stored.RelativePath & "\" & sFilename)
                stored.Filename = sFilename
                stored.PageNumber = CInt(dr!Page)
            Next
            For Each dr As DataRow In dtImages.Rows
                If Not CBool(dr!New) Then Continue For
                Dim sTempFile As String = Path.Combine(dr!Path & "", dr!Filename & "")
                Dim docImage As New Automation.Documents.DocumentImage With {.DocumentId = row.DocID, .PageNumber = dr!Page}
                docImage.Image = New Atalasoft.Imaging.AtalaImage(sTempFile).ToBitmap()
                docImage.Save(autoDoc, db)
                File.Delete(sTempFile)
            Next
            db.SubmitChanges()
        End Using
    End Sub

End Class
End Namespace
