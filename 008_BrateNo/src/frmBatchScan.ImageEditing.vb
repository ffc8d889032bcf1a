Imports System.Data.SqlClient
Imports System.Runtime.Serialization.Formatters.Soap
Imports BrateNo.Batch_Scan
Imports System.Drawing.Printing
Imports Atalasoft.Imaging
Imports Atalasoft.Annotate
Imports FontStyle = System.Drawing.FontStyle
Imports System.Drawing.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.ImageProcessing
Imports Atalasoft.Imaging.WinControls
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Threading
Imports System.IO
Imports Atalasoft.Annotate.UI
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Export.Image
Imports GrapeCity.ActiveReports.SectionReportModel
Imports System.Text

Namespace BrateNo
Partial Public Class frmBatchScan
    Inherits BratenoFormTemplate
#Region "Variables"
#End Region
#Region "Controls"
#End Region
#Region "Backgroundworker Variables"
#End Region
#Region "Check for existing data"
    ''' <summary>
    ''' Looks up the scanned document by number and department and fills sd with its ID, department,
    ''' record date parts and page count. sd is ByRef so the caller sees the filled fields. If no
    ''' row matches, a DocumentNotFound exception is added to sd and the function returns False.
    ''' </summary>
    Private Function _GetDocInfo(ByRef sd As ScanData, ByVal DocNumber As String, ByVal DeptCode As String) As Boolean
        ' Make DB connection
        Dim dbConnection As OleDb.OleDbConnection = New OleDb.OleDbConnection
        ' Create command object
        Dim dbCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        ' Create reader
        Dim dbReader As OleDb.OleDbDataReader = Nothing
        ' Build SQL query string
        Dim sSQLQueryString As String
        ' Document date
        Dim dtDate As Date
        ' Connection string
        dbConnection.ConnectionString = DBConStr
        Try
        ' Open connection
        dbConnection.Open()
        ' Set the command connection
        dbCommand.Connection = dbConnection
        ' Build the SQL string
        sSQLQueryString = "SELECT Documents.DocID, Documents.RecordDateTime, Documents.Pages, Departments.DeptName FROM Documents INNER JOIN " & _
                        "Departments ON Documents.DepartmentID = Departments.DeptID WHERE DocNumber = ? AND DeptCode = ?"
        ' Set the command text (SQL query)
        dbCommand.CommandText = sSQLQueryString
        ' Set the query parameters
        dbCommand.Parameters.AddWithValue("DocNumber", If(DocNumber, ""))
        ' OleDb binds "?" placeholders by position, not by name, so these two AddWithValue calls
        ' must stay in the same order as DocNumber and DeptCode in the WHERE clause. A Nothing
        ' argument is sent as an empty string rather than as a null.
        dbCommand.Parameters.AddWithValue("DeptCode", If(DeptCode, ""))
        ' Query the database
        dbReader = dbCommand.ExecuteReader()
        ' If we got something back
        If dbReader.Read Then
            ' Assign the DocID
            sd.DocID = Val(dbReader("DocID") & "")
            ' Department name
            sd.DeptName = dbReader("DeptName") & ""
            ' Orig. date
            Dim sOrigDate As String = dbReader("RecordDateTime") & ""
            ' If it is a valid date
            If IsDate(sOrigDate) Then
                ' put in our VB variable
                dtDate = DateValue(sOrigDate)
                ' set year
                sd.RecordYear = dtDate.Year
                ' set month
                sd.RecordMonth = Format(dtDate, "MMM")
                ' set day of month
                sd.RecordDay = dtDate.Day.ToString.PadLeft(2, "0")
            Else
                ' Couldn't get year, so we set Unknown
                sd.RecordYear = "Unknown"
                ' Blank for month
                sd.RecordMonth = ""
                ' Blank for day of month
                sd.RecordDay = ""
            End If
            ' Get total number of pages of document
            sd.DocPages = Val(dbReader("Pages") & "")
            ' Return true
            _GetDocInfo = True
        Else
            ' Add exception - Document not found
            sd.Exceptions.Add(New ScanException(ScanException.ExceptionType.DocumentNotFound))
            ' Return false
            _GetDocInfo = False
        End If
        Finally
        ' close reader
        If dbReader IsNot Nothing Then dbReader.Close()
        ' close command object
        dbCommand.Dispose()
        ' close connection
        dbConnection.Close()
        ' Dispose of conn object
        dbConnection.Dispose()
        End Try
    End Function


    Function ThumbnailCallback() As Boolean
        Return False
    End Function
#End Region
#Region "Process a Batch"
    ''' <summary>
    ''' Process the batch.
    ''' </summary>
    Public Sub DoProcess()
        ' Setup a new BackgroundProcess for the Scanning process.
        Dim backProcess As New BackgroundProcess With _
            {
                .BackgroundWorker = imageLoader,
                .IsRunning = True,
                .ProcessName = "Processing Batch Scan",
                .StartTime = Now(),
                .CanCancel = False,
                .Expires = Now.AddMinutes(30.0)
            }
        ' Add it to the processes list.
        ProcessesRunning.Add(backProcess)
        ' Create a variable to store if there's an exception.
        Dim bExceptionCritical As Boolean = False
        Dim bCancel As Boolean = False
        ' If the batch is complete then
        If bComplete Then
            ' Start a new batch.
            NewBatch()
            ' Set the form state (mode) to active. (unlocked)
            SetFormState(True)
            ' Remove our backgroundworker from the processlist.
            ProcessesRunning.Remove(backProcess)
        Else
            ' Check for exceptions
            If colExceptions.Count > 0 Then bCancel = True
            ' Loop through them.
            For Each sException As ScanException In colExceptions
                ' If this batch contains a critical exception then
                If sException.Critical Then
                    ' One critical exception is enough to block processing, so the loop stops at
                    ' the first one.
                    bExceptionCritical = True
                    Exit For
                End If
            Next
            ' If the batch contains a critical exception
            If bExceptionCritical Then
                MessageBox.Show("Batch contains critical exceptions that must be fixed before processing batch.", "Cannot process batch", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Every exit path must remove backProcess from ProcessesRunning. Otherwise the
                ' entry stays listed until it expires 30 minutes after the start time.
                ProcessesRunning.Remove(backProcess)
                Exit Sub
            End If
            ' Pages with no barcode or document stay in the batch, listed, and are not processed
            ' Assume no issues
            bCancel = False
            ' If we're no longer cancelling (Exceptions have been verified)
            ' And the options say a user must be logged in
            ' And there isn't a user logged in...
            If AppOptions.GetOptionByWorkstation("require_login_batchscan") = "yes" And tscUsers.SelectedIndex = -1 Then
                ' Show error and cancel the processing.
                MessageBox.Show("You must log in before processing a batch.", "Batch Scanning", _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                ProcessesRunning.Remove(backProcess)
                Exit Sub
            End If
            If colScannedDocs.Count = 0 Then
                MessageBox.Show("No pages to process.", "Batch Scan", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                If bCancel Then
                    MessageBox.Show("Batch contains errors.  Please fix before continuing.", _
                                    "Batch Scan", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' The steps run in this order: process the batch, lock the form and flip the
                    ' button to "New Batch", then reload the workflow list so the processed task
                    ' is refreshed. The unprocessed flag is cleared only after all of this
                    ' succeeds.
                    ProcessBatch()
                    BatchComplete()
                    UpdateStartPage()
                    MessageBox.Show("Batch complete.", "Batch Scanning", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    _hasUnprocessed = False
                End If
            End If
            ' This removal covers both the empty batch and the processed batch.
            ProcessesRunning.Remove(backProcess)
        End If
    End Sub


    ''' <summary>
    ''' If we're accessing this form from the Workflow interface, we will 
    ''' want to tell the form to load the workflow again.
    ''' </summary>
    Public Sub UpdateStartPage()
        ' Cast the current mainform
        Dim currentMain As frmMain = CType(MainForm, frmMain)
        ' Initialize variable for storing the taskid.
        Dim TaskID As Integer
        ' If the workflow is selected.
        If currentMain.fStart.tvwWorkflowTasks.SelectedNode IsNot Nothing Then
            ' If the selectedNode has this action name
            If currentMain.fStart.tvwWorkflowTasks.SelectedNode.Text = "Need to be Scanned" Then
                ' Grab the action.
                Dim dwsAction As BrateNo.Common.POCO.DocumentWorkflowState = _
                    TryCast(currentMain.fStart.tvwWorkflowTasks.SelectedNode.Tag, BrateNo.Common.POCO.DocumentWorkflowState)
                ' If the node's Tag is not a DocumentWorkflowState, TaskID stays 0 and
                ' LoadWorkflow is still called with 0. The reload happens only when the "Need to
                ' be Scanned" node is selected, and MainForm must be a frmMain or the CType
                ' throws.
                If dwsAction IsNot Nothing Then
                    TaskID = Val(dwsAction.TaskId)
                End If
                ' Load the workflow tasks again.
                currentMain.fStart.LoadWorkflow(TaskID)
            End If
        End If
    End Sub


    ''' <summary>
    ''' After this, the process button reads "New Batch" and bComplete is True. The next DoProcess
    ''' call therefore starts a new batch instead of processing again.
    ''' </summary>
    Sub BatchComplete()
        ' Set form status to ready.
        SetFormState(False)
        ' Change the button text to New Batch.
        tbbProcessBatch.Text = "New Batch"
        ' Set bComplete (batch complete) to true.
        bComplete = True
    End Sub
#End Region
#Region "Miscellaneous"
    ''' <summary>
    ''' Only the first selected thumbnail is shown. It is matched by comparing full paths, built as
    ''' sTempPath followed by the page's TempFilename.
    ''' </summary>
    Private Sub thumbView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Display the selected page.
        If thumbView.SelectedItems.Count = 0 Then Exit Sub
        ' Find the temp filename
        Dim sTempImage As String = thumbView.SelectedItems(0).FilePath
        ' Loop through the scanneddocs collection
        For Each sd As ScanData In colScannedDocs
            ' If we found the correct image
            If (sTempPath & sd.TempFilename) = sTempImage Then
                ' Show it
                ShowPage(sd)
                ' Exit the loop
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Delete acts only when exactly one thumbnail is selected. A multi-selection is ignored.
    ''' </summary>
    Private Sub thumbView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' If user is attempting to delete the image
        If e.KeyCode = Keys.Delete Then
            ' And only have 1 page selected
            If thumbView.SelectedItems.Count = 1 Then
                Dim GUID As String
                With thumbView.SelectedItems(0)
                    GUID = .Tag
                End With
                ' A thumbnail's Tag holds the page GUID, the same key used for the tree node, the
                ' temp file and colScannedDocs.
                DeleteScan((GUID))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes one scanned page everywhere it appears. A page with a "warning" node loses its tree
    ''' node. Any other page becomes a grey "stop" placeholder named "&lt; page N &gt;", where N is
    ''' its position (the third child gives page 3). ShowExceptions turns each placeholder into a
    ''' critical MissingPage exception, which blocks processing until it is resolved.
    ''' </summary>
    Sub DeleteScan(ByVal GUID As String)
        ' Assume first page
        Dim scannedDocIndex As Integer = 0
        ' Get the node based on the GUID
        Dim sNode As TreeNode = GetNodeByGUID(GUID)
        ' If we found it
        If sNode Is Nothing Then
            ' The thumbnail, temp file and collection entry are left untouched when no node
            ' carries this GUID.
            Exit Sub
        Else
            ' Delete the node - update in database at final processing
            If sNode.ImageKey = "warning" Then
                tvwScans.Nodes.Remove(sNode)
                '' Else - document is still there
            Else
                ' The page number comes from the node's position among its siblings, so it stays
                ' correct only while sibling order matches page order.
                sNode.Text = String.Format("< page {0} >", sNode.Index + 1)
                sNode.Tag = sNode.Name
                sNode.ForeColor = Color.LightGray
                sNode.ImageKey = "stop"
                sNode.SelectedImageKey = "stop"
            End If
        End If
        ' Remove from thumbnail list
        Dim sThumbnail As Thumbnail = GetThumbnailByGUID((GUID))
        ' Remove graphical representation of the scan page
        thumbView.Items.Remove(sThumbnail)
        ' Delete actual physical file from temp folder
        DeleteTempImage((GUID))
        ' Loop through the Collection of Scanned Pages
        For Each sScan As ScanData In colScannedDocs
            ' Increase the index
            scannedDocIndex += 1
            ' If we have a match
            If sScan.GUID = GUID Then
                ' Remove from Scanned Collection
                colScannedDocs.Remove(scannedDocIndex)
                ' Done
                Exit For
            End If
        Next
        'Remove pages if no document is attached with it
        DeleteEmptyDocs()
        ' Update Control center list
        ShowExceptions()
    End Sub
    ''' <summary>
    ''' Removes document nodes that have no child keyed "page" or "warning", meaning only "stop"
    ''' placeholders or no children at all. Nodes are gathered first and removed afterwards, because
    ''' removing inside the For Each would change the collection being enumerated. A root node keyed
    ''' "Batch" must exist or this throws.
    ''' </summary>
    Sub DeleteEmptyDocs()
        Dim EmptyDocs As New List(Of TreeNode)
        For Each tnNode As TreeNode In tvwScans.Nodes("Batch").Nodes
            Dim hasNonUnknown As Boolean = False
            For Each tnChild As TreeNode In tnNode.Nodes
                If tnChild.ImageKey = "page" Or tnChild.ImageKey = "warning" Then
                    hasNonUnknown = True
                    Exit For
                End If
            Next
            If hasNonUnknown = False Then
                EmptyDocs.Add(tnNode)
            End If
        Next
        For Each EmptyDoc As TreeNode In EmptyDocs
            tvwScans.Nodes.Remove(EmptyDoc)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds colExceptions and the list view from scratch on every call. Page exceptions are
    ''' always reset to non-critical, so the only critical entries are the MissingPage ones created
    ''' from "stop" nodes. Exceptions with Override set keep whatever Action they already had.
    ''' </summary>
    Sub ShowExceptions()
        ' Clear the exceptions collection
        colExceptions.Clear()
        ' Clear the exceptions listview
        lvwExceptions.Items.Clear()
        ' Loop through the scanned docs
        For Each scanPage As ScanData In colScannedDocs
            ' Loop through scan exceptions
            For Each scanEx As ScanException In scanPage.Exceptions
                ' Tag the exception
                scanEx.GUID = scanPage.GUID
                ' Set docnumber
                scanEx.DocNumber = scanPage.DocNumber
                ' Set page
                scanEx.Page = scanPage.Page
                ' Assume not critical
                scanEx.Critical = False
                ' If override is set to true
                If scanEx.Override Then
                    ' Don't assign actions
                Else
                    ' Temp assign actions
                    Select Case scanEx.Type

                        Case ScanException.ExceptionType.UnexpectedLetter
                            ' skip for now....
                            scanEx.Action = ScanException.ActionEnum.Skip

                        Case ScanException.ExceptionType.DocumentNotFound
                            ' skip for now
                            scanEx.Action = ScanException.ActionEnum.Skip

                        ' Duplicate pages are the only case given the Overwrite action. Other
                        ' known types are skipped or given no action.
                        Case ScanException.ExceptionType.DuplicatePage
                            ' overwrite duplicate pages
                            scanEx.Action = ScanException.ActionEnum.Overwrite

                        Case ScanException.ExceptionType.DuplicateDocument
                            ' skip for now
                            scanEx.Action = ScanException.ActionEnum.Skip

                        Case ScanException.ExceptionType.PageExceedsTotal
                            ' no action for this page
                            scanEx.Action = ScanException.ActionEnum.None

                    End Select
                End If
                ' add to collection
                colExceptions.Add(scanEx)
            Next
        Next
        'check for missing pages in the scanset
        For Each sNode As TreeNode In tvwScans.Nodes("Batch").Nodes
            ' Loop through the nodes
            For Each scanNode As TreeNode In sNode.Nodes
                ' If we have a 'missing page'
                If scanNode.ImageKey = "stop" Then
                    ' DocNumber comes from the document node's text and Page from the child's
                    ' position plus one.
                    Dim scanEx As New ScanException(ScanException.ExceptionType.MissingPage)
                    ' Set the important info
                    scanEx.DocNumber = sNode.Text
                    ' Set page number
                    scanEx.Page = scanNode.Index + 1
                    ' Tell that it's critical
                    scanEx.Critical = True
                    ' So nothing can happen until this is fixed
                    scanEx.Action = ScanException.ActionEnum.InterventionRequired
                    ' Add this exception to the collection
                    colExceptions.Add(scanEx)
                End If
            Next
        Next
        ' Loop through exceptions
        For Each scanEx As ScanException In colExceptions
            '' Add to the listview
            AddExceptionToList((scanEx))
        Next
    End Sub


#End Region
#Region "Image Editing"

    ''' <summary>
    ''' DeleteScan calls this before removing the page from colScannedDocs, because the TempFilename
    ''' lookup depends on that collection. If the delete throws (for example, the file is still
    ''' open), the path is queued in colImagesToDelete instead of being lost.
    ''' </summary>
    Sub DeleteTempImage(ByVal GUID As String)
        Dim tempImage As String
        For Each scanPage As ScanData In colScannedDocs
            If scanPage.GUID = GUID Then
                tempImage = sTempPath & scanPage.TempFilename
                If File.Exists(tempImage) Then
                    Try
                        File.Delete(tempImage)
                    Catch ex As Exception
                        colImagesToDelete.Add(tempImage)
                    End Try
                End If
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing when no thumbnail's Tag equals GUID.
    ''' </summary>
    Function GetThumbnailByGUID(ByVal GUID As String) As Thumbnail
        For Each tn As Thumbnail In thumbView.Items
            If tn.Tag = GUID Then
                GetThumbnailByGUID = tn
                Exit For
            End If
        Next
    End Function
    Private Sub thumbView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Make sure mouse is over thumbnail pane
        Dim rPane As Rectangle = thumbView.ClientRectangle
        ' Clicks outside the client area are ignored.
        If Not rPane.Contains(e.X, e.Y) Then Exit Sub

        ' If captured a right-click
        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' Find out on what thumbnail button was clicked
            Dim thumb As Thumbnail = thumbView.GetItemAt(e.X, e.Y)

            If thumb IsNot Nothing Then

                ' Select the item if it is not selected
                If Not thumb.Selected Then
                    ' Right-clicking an unselected thumbnail replaces the selection with that
                    ' thumbnail. Right-clicking an already selected one keeps a multi-selection,
                    ' so the context menu acts on every selected page.
                    thumbView.SelectedItems.Clear()

                    thumb.Selected = True

                End If

                ' Show context menu
                mnuImageContext.Show(MousePosition.X, MousePosition.Y)

            End If

        End If
    End Sub
    ''' <summary>
    ''' Rotates each selected page and overwrites its temp TIFF in place, keeping annotations as XMP
    ''' in the file. An Angle other than 90, 180 or 270 rotates nothing, but the file is still
    ''' re-encoded. The process button stays disabled while files are rewritten.
    ''' </summary>
    Sub RotateImage(ByVal Angle As Integer)
        ' Collection of temp images
        Dim TempImages As New Collection

        ' Disable toolbar buttons
        tbbProcessBatch.Enabled = False

        ' Change the cursor
        Me.Cursor = Cursors.WaitCursor
        ' Allow events
        Application.DoEvents()

        ' Loop through selected items
        For Each ti As Object In thumbView.SelectedItems

            ' The temp file path is assumed to be sTempPath + GUID + ".tif".
            Dim sTempGUID As String = ti.Tag
            Dim sTempImageName As String = sTempPath & sTempGUID & ".tif"

            ' Load image into imgMain, make sure at page 0
            Me.LoadImageWithAnnotations((sTempImageName), imgMain)


            ' Create an annotation copy to keep a reference to the embedded images.
            Dim Images As New List(Of Atalasoft.Annotate.AnnotationImage)
            ' loop thru all layer items
            For Each ai As AnnotationUI In imgMain.Annotations.Layers(0).Items
                ' if it's an image annotation then
                If TypeOf ai Is EmbeddedImageAnnotation Then
                    ' grab the reference.
                    Dim batchpageData As EmbeddedImageAnnotation = DirectCast(ai, EmbeddedImageAnnotation)
                    ' Add the image to keep reference
                    Images.Add(batchpageData.Image)
                    ' The Image has to be set to Nothing
                    ' because the part below requires it.
                    batchpageData.Image = Nothing
                End If
            Next


            ' Create a new Xmp formatter
            Dim xf As New Atalasoft.Annotate.Formatters.XmpFormatter(System.Xml.Formatting.None, 0, True, True)
            ' Create a new TIFF encoder
            Dim tenc As New Atalasoft.Imaging.Codec.TiffEncoder(TiffCompression.Group4FaxEncoding)
            ' Check angle specified
            Select Case Angle

                ' RotateDocument is called on the viewer, not just the image, so annotations are
                ' rotated together with the page.
                Case 90
                    imgMain.RotateDocument(Atalasoft.Annotate.DocumentRotation.Rotate90)

                Case 180
                    imgMain.RotateDocument(Atalasoft.Annotate.DocumentRotation.Rotate180)


                Case 270
                    imgMain.RotateDocument(Atalasoft.Annotate.DocumentRotation.Rotate270)

            End Select
            ' Write the annotations to Xmp
            tenc.Xmp = imgMain.Annotations.Save(xf)

            ' Save the image using the encoder created above
            imgMain.Image.Save(sTempImageName, tenc, Nothing)

            ' Embedded images are restored by position. The first embedded annotation gets the
            ' first image detached above, and so on. This relies on the layer order being
            ' unchanged between the two loops.
            For Each ai As AnnotationUI In imgMain.Annotations.Layers(0).Items
                ' if it's an image annotation then
                If TypeOf ai Is EmbeddedImageAnnotation Then
                    ' grab the reference.
                    Dim batchpageData As EmbeddedImageAnnotation = DirectCast(ai, EmbeddedImageAnnotation)
                    ' The image needs to be added.
                    If Images.Count >= 1 Then
                        ' Add the image back from the list
                        batchpageData.Image = Images(0)
                        ' clear the data so that it won't get added more than once.
                        Images.RemoveAt(0)
                    End If
                End If
            Next

            ' Paths are collected so that UpdateImages refreshes all edited pages once, after the
            ' loop.
            TempImages.Add(sTempImageName)

        Next

        ' Unload temp images
        imgMain.Image = Nothing
        ' Reload the image.
        UpdateImages(TempImages)
        ' Re-enable the toolbar button
        tbbProcessBatch.Enabled = True
        ' Change the cursor
        Me.Cursor = Cursors.Default
        ' Allow events
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Applies the same load, detach, save and restore sequence as RotateImage, with an automatic
    ''' deskew in place of the rotation.
    ''' </summary>
    Sub DeskewImage()

        ' Collection of temp images
        Dim TempImages As New Collection

        ' Disable toolbar buttons
        tbbProcessBatch.Enabled = False

        ' Change the cursor
        Me.Cursor = Cursors.WaitCursor
        ' Allow events
        Application.DoEvents()

        ' Loop through selected items
        For Each ti As Object In thumbView.SelectedItems

            Dim sTempGUID As String = ti.Tag
            Dim sTempImageName As String = sTempPath & sTempGUID & ".tif"

            ' Load image into imgMain, make sure at page 0
            Me.LoadImageWithAnnotations((sTempImageName), imgMain)

            ' Create an annotation copy to keep a reference to the embedded images.
            Dim Images As New List(Of Atalasoft.Annotate.AnnotationImage)
            ' loop thru all layer items
            For Each ai As AnnotationUI In imgMain.Annotations.Layers(0).Items
                ' if it's an image annotation then
                If TypeOf ai Is EmbeddedImageAnnotation Then
                    ' grab the reference.
                    Dim batchpageData As EmbeddedImageAnnotation = DirectCast(ai, EmbeddedImageAnnotation)
                    ' Add the image to keep reference
                    Images.Add(batchpageData.Image)
                    ' The Image has to be set to Nothing
                    ' because the part below requires it.
                    batchpageData.Image = Nothing
                End If
            Next

            ' Create a new Xmp formatter
            Dim xf As New Atalasoft.Annotate.Formatters.XmpFormatter(System.Xml.Formatting.None, 0, True, True)
            ' Create a new TIFF encoder
            Dim tenc As New Atalasoft.Imaging.Codec.TiffEncoder(TiffCompression.Group4FaxEncoding)
            ' Deskew command
            Dim dcmd As New Atalasoft.Imaging.ImageProcessing.Document.AutoDeskewCommand

            ' Apply the deskew command
            imgMain.ApplyCommand(dcmd)

            ' Write the annotations to Xmp
            tenc.Xmp = imgMain.Annotations.Save(xf)
            ' Save the image using the encoder created above
            imgMain.Image.Save(sTempImageName, tenc, Nothing)

            For Each ai As AnnotationUI In imgMain.Annotations.Layers(0).Items
                ' if it's an image annotation then
                If TypeOf ai Is EmbeddedImageAnnotation Then
                    ' grab the reference.
                    Dim batchpageData As EmbeddedImageAnnotation = DirectCast(ai, EmbeddedImageAnnotation)
                    ' The image needs to be added.
                    If Images.Count >= 1 Then
                        ' Add the image back from the list
                        batchpageData.Image = Images(0)
                        ' clear the data so that it won't get added more than once.
                        Images.RemoveAt(0)
                    End If
                End If
            Next

            TempImages.Add(sTempImageName)

        Next

        ' Unload temp images
        imgMain.Image = Nothing
        ' Update screen
        UpdateImages(TempImages)

        ' Re-enable the toolbar button
        tbbProcessBatch.Enabled = True
        ' Change the cursor
        Me.Cursor = Cursors.Default
        ' Allow events
        Application.DoEvents()
    End Sub
    'this is for burning and keeping annotations on.
    Private Sub LoadImageForBurn(ByVal fileName As String, ByRef viewer As AnnotateViewer, scan As ScanData)
        ' A layer must exist before CurrentLayer is assigned and before annotation data is loaded
        ' into it.
        If viewer.Annotations.Layers.Count = 0 Then
            viewer.Annotations.Layers.Add(New LayerAnnotation())
        End If

        If viewer.Annotations.CurrentLayer Is Nothing Then
            viewer.Annotations.CurrentLayer = viewer.Annotations.Layers(0)
        End If


        ' Attempt to load annotations if they exist for this file.
        Dim annotationData As Byte() = GetAnnotationData(fileName)

        If annotationData IsNot Nothing Then
            ' Setting InteractMode to None makes the loaded annotations view-only in this viewer.
            viewer.Annotations.Load(annotationData, AnnotationDataFormat.Xmp)
            viewer.Annotations.InteractMode = AnnotateInteractMode.None
        End If

        ' Labels are matched on the page's document and page number. If no label matches, the
        ' loaded annotations are kept but their embedded images are not replaced.
        Dim batchLabel = _batchLabels.Where(Function(b) b.DocID = scan.DocID AndAlso b.PageNumber = scan.Page).FirstOrDefault()
        If batchLabel Is Nothing Then
            Exit Sub
        End If

        If viewer.Annotations.Layers.Count = 0 Then
            viewer.Annotations.Layers.Add(New LayerAnnotation)
        End If
        ' Embedded image annotations receive Shadow images in layer order. The first gets index 0,
        ' the second gets index 1, and so on.
        Dim index As Integer = 0
        If viewer.Annotations.Layers.Count > 0 Then
            For Each image In viewer.Annotations.Layers(0).Items
                If TypeOf (image) Is EmbeddedImageAnnotation Then
                    Dim ia As EmbeddedImageAnnotation = DirectCast(image, EmbeddedImageAnnotation)
                    ia.Image = batchLabel.GetImage(BatchLabel.ImageType.Shadow, index)
                    index += 1
                End If
            Next
            viewer.Annotations.CurrentLayer = viewer.Annotations.Layers(0)
        End If

    End Sub

    ''' <summary>
    ''' Opens frame 0 of the file in the viewer and turns the redaction view mode off.
    ''' </summary>
    Private Sub LoadImageWithAnnotations(ByVal fileName As String, ByRef viewer As AnnotateViewer)

        ' Load documents.  This shows up in the control center and ready to process.
        viewer.Open((fileName), 0, True)
        Me.SetRedactionViewMode(False, viewer)

    End Sub


    Sub UpdateThumbnail(ByVal GUID As String)
        ' selected item index
        Dim iSelectedIndex As Integer
        For iThumbIndex As Integer = 0 To thumbView.Items.Count - 1
            Dim ti As Thumbnail = thumbView.Items(iThumbIndex)
            If ti.Tag = GUID Then
                iSelectedIndex = iThumbIndex
            End If
        Next
    End Sub
#End Region
End Class
End Namespace
