Imports System.Windows.Forms

Namespace BrateNo.Automation
''' <summary>
''' Replaces a document's page images with CCITT4 TIFF files exported from a report. The files go
''' under ResourcePath\Images, with one Images row per page.
''' </summary>
Public Class ReportToDocument

    ''' <summary>
    ''' Replaces all images associated with the document in the ImagePath table.
    ''' </summary>
    ''' <param name="report">The report containing the images to be saved</param>
    ''' <param name="docID">The docID associated with the images</param>
    ''' <returns>Success / Failure</returns>
    Public Function ReplaceDocumentImages(ByVal report As GrapeCity.ActiveReports.SectionReport, ByVal docID As Integer) As Boolean
        Dim result As Boolean = False
        ' New pages are written only when deleteDocImages returns True. A stored file that could
        ' not be moved aside stops the whole replacement.
        If deleteDocImages(docID) = True Then
            result = saveImages(report, docID)
        End If

        Return result
    End Function

    ''' <summary>
    ''' Saves the images to the images table and also to the image folder.
    ''' </summary>
    ''' <param name="report">Report containing the pages to be saved</param>
    ''' <param name="docId"></param>
    ''' <param name="startPage"></param>
    ''' <returns></returns>
    Private Function saveImages(ByVal report As GrapeCity.ActiveReports.SectionReport, ByVal docId As Integer, Optional ByVal startPage As Integer = 1) As Boolean

        Dim mainSaveFolder As String = ""
        Dim relativeFolder As String = ""
        Dim fileNameNoExtension As String = ""

        Dim db As New ServerDataDC

        ' Returns False before any file is written when no Documents row has this docId.
        Dim qDoc = (From d In db.Documents
                   Where d.DocID = docId).FirstOrDefault()
        If qDoc Is Nothing Then
            Return False
        End If

        If (report IsNot Nothing) AndAlso (report.Document.Pages.Count > 0) Then
            mainSaveFolder = String.Format("{0}\Images", ResourcePath)
            ' Folder is Department\yyyy\MMM\dd for today's date. It is stored in RelativePath, so
            ' later reads rebuild the path from the row, not from the date.
            relativeFolder = String.Format("{0}\{1:yyyy}\{1:MMM}\{1:dd}", qDoc.Department.DeptName, Now)

            Dim tiffPlugin As New GrapeCity.ActiveReports.Export.Image.Tiff.Section.TiffExport()

            'Set tiff compression to CCITT4
            tiffPlugin.CompressionScheme = GrapeCity.ActiveReports.Export.Image.Tiff.Section.CompressionScheme.Ccitt4
            ' One-based page counter. It names the file, sets PageNumber, and its final value
            ' becomes Pages. For example, page 3 of document number 123 becomes 123-0003.tif.
            Dim avr = 0
            For Each page In report.Document.Pages
                avr = avr + 1
                Dim fileFolder As String = String.Format("{0}\{1}\", mainSaveFolder, relativeFolder)
                fileNameNoExtension = String.Format("{0}-{1:0000}.tif", qDoc.DocNumber, avr)
                Try
                    If Not System.IO.Directory.Exists(fileFolder) Then
                        System.IO.Directory.CreateDirectory(fileFolder)
                    End If

                    Dim fileName As String = String.Format("{0}-{1:0000}.tif", qDoc.DocNumber, avr)
                    Dim filePath = System.IO.Path.Combine(fileFolder, fileName)

                    tiffPlugin.CompressionScheme = GrapeCity.ActiveReports.Export.Image.Tiff.Section.CompressionScheme.Ccitt4
                    ' The third argument is the page range as text, so each call writes only page
                    ' avr into its own file.
                    tiffPlugin.Export(report.Document, String.Format("{0}{1}", fileFolder, fileName), avr.ToString)

                    ' Rows are only queued here and reach the database at SubmitChanges. A failure
                    ' on a later page inserts no rows, but files already exported stay in the
                    ' folder.
                    db.Images.InsertOnSubmit(New Image With _
                                             {.Filename = fileName _
                                              , .ImageTypeID = 1 _
                                              , .PageNumber = avr _
                                              , .RelativePath = relativeFolder _
                                              , .DocID = docId _
                                              , .LastModified = Now})
                Catch IOException As Exception
                    MessageBox.Show("Exception In SaveImages: " & avr & Environment.NewLine &
                                    IOException.ToString, "Torrens", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End Try
            Next
            ' The page count is committed in the same SubmitChanges as the new image rows.
            qDoc.Pages = avr
            db.SubmitChanges()
            Return True
        Else
            If report Is Nothing Then
                MessageBox.Show("In SaveImages - Report is nothing", "Torrens", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf report.Document.Pages.Count = 0 Then
                MessageBox.Show("In SaveImages - Report has 0 pages", "Torrens", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Tries to delete the doc images. If any of the files are still being used by the doc already
    ''' then we want to abort the process
    ''' </summary>
    ''' <param name="docID">DocID whose image data needs to be deleted.</param>
    ''' <returns>False if existing images were found to be in use. True if all image data was deleted.</returns>
    Private Function deleteDocImages(ByVal docID As Integer) As Boolean


        'If the datacontext wasn't able to delete all of the images then return false - otherwise return true
        Dim isInUse As Boolean = False
        ' Images are touched only when the document is not open and CanSaveDoc allows it.
        ' Otherwise nothing is deleted, isInUse is set to True, and the function returns False.
        If Not DocumentsModule.IsDocumentOpen(docID) _
            AndAlso modMain.CanSaveDoc(docID) Then

            'We need to try and delete all of the images
            'Also setup a list that will keep track of the images being renamed so 
            'we don't lose them in the event the delete fails
            Dim backups As New List(Of String)
            Dim db As New ServerDataDC
            Dim imgToDel = From i In db.Images
                           Where i.DocID = docID

            'Rename the files to *.old
            Dim baseImagePath As String = String.Format("{0}\Images", ResourcePath)
            For Each i In imgToDel
                Dim fileName As String = String.Format("{0}\{1}\{2}", baseImagePath, i.RelativePath, i.Filename)
                Dim backupFileName As String = fileName.Replace(".tif", ".old")
                Dim copied As Boolean = False
                Try
                    ' Copy comes before Delete so the .tif survives a failed copy. Any exception
                    ' ends the loop and triggers rollback of the files already moved.
                    System.IO.File.Copy(fileName, backupFileName)
                    copied = True
                    System.IO.File.Delete(fileName)
                    backups.Add(backupFileName)
                Catch IoException As Exception
                    If copied Then deleteBackups(New List(Of String) From {backupFileName})
                    isInUse = True
                    Exit For
                End Try
            Next

            'Check if the file was in use
            If isInUse Then
                'File was in use so put all of the backed up copies back and don't delete the image data.
                rollbackBackups(backups)
            Else
                ' Rows are deleted only after every file was moved aside. The deferred query runs
                ' again here.
                db.Images.DeleteAllOnSubmit(imgToDel)
                db.SubmitChanges()
                'Delete the backup files
                deleteBackups(backups)
            End If
        Else
            isInUse = True
        End If

        Return Not isInUse
    End Function

    Private Sub rollbackBackups(ByVal backups As List(Of String))
        For Each backupName As String In backups
            ' Restores each .old file to .tif, but never overwrites a .tif that already exists.
            ' Failures are ignored.
            Dim originalName As String = backupName.Replace(".old", ".tif")
            If System.IO.File.Exists(originalName) = False Then
                Try
                    System.IO.File.Copy(backupName, originalName)
                    System.IO.File.Delete(backupName)
                Catch ioException As Exception 'At this point, we will just swallow our own exception and hope for the best
                End Try
            End If
        Next
    End Sub

    Private Sub deleteBackups(ByVal backups As List(Of String))
        For Each backupName As String In backups
            Try
                System.IO.File.Delete(backupName)
            Catch ioException As Exception
                'Just swallow the exception, if we threw one here on top of one in the enclosing scope
                'nobody would ever find it.
            End Try
        Next
    End Sub

End Class
End Namespace
