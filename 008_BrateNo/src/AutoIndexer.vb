' Exports a document's pages to one TIFF in a configured folder on a background thread, ready for
' auto-indexing. ExportImagesForAutoIndex registers a BackgroundProcess and checks the document
' out. It creates a checkout under the system user or extends the existing one, then starts the
' worker with the path and document ID. DoWork exports the image, turns any exception into an
' ExportResults, and checks the document back in. RunWorkerCompleted drops the process entry and
' shows an error only while BatchErrorReported is not yet set.
Imports System.ComponentModel

Namespace BrateNo
Public Class AutoIndexer

    Private WithEvents imageLoader As New BackgroundWorker
    ''' <summary>
    ''' Shared by the starting method and both worker handlers, which remove this entry from
    ''' ProcessesRunning.
    ''' </summary>
    Dim _backgroundProcess As BackgroundProcess = Nothing
    ''' <summary>
    ''' Set only when a new checkout is created; DoWork passes it to CheckInDoc.
    ''' </summary>
    Dim _systemUserId As Integer

    Public Sub ExportImagesForAutoIndex(ByVal docId As Integer, ByRef dataContext As ServerDataDC)
        ' This local shadows the field until it is copied into it below.
        Dim _backgroundProcess As New BackgroundProcess
        With _backgroundProcess
            .BackgroundWorker = imageLoader
            .IsRunning = True
            .ProcessName = "Auto Indexing File Preparation"
            .StartTime = Now
            .CanCancel = False
            .Expires = Now.AddMinutes(5)
        End With
        Me._backgroundProcess = _backgroundProcess

        Dim autoIndexPath = AppOptions.GetOption("AutoIndexPath")
        ' With an empty AutoIndexPath option nothing happens: no checkout, no worker.
        If autoIndexPath <> "" Then
            Dim checkOut = (From dc In dataContext.DocumentCheckouts Where dc.DocID = docId).FirstOrDefault()
            Dim checkOutTime = AppOptions.GetOption("wf_checkouttime")
            If IsNothing(checkOut) Then
                Me._systemUserId = (From u In dataContext.Users Where u.SystemUser = True Select u.UserID).FirstOrDefault()
                Dim dc = New DocumentCheckout()
                With dc
                    .CheckedIn = False
                    .DocID = docId
                    ' A setting of "3" gives an expiry three hours from now; a non-numeric setting
                    ' falls back to two hours.
                    .Expires = Now.AddHours(If(Not IsNumeric(checkOutTime), 2, checkOutTime))
                    .UserID = Me._systemUserId
                    .ApplicationID = modMain.ApplicationId
                    .Workstation = modMain.GetMachineName
                End With
                dataContext.DocumentCheckouts.InsertOnSubmit(dc)
            Else
                checkOut.Expires = Now.AddHours(If(Not IsNumeric(checkOutTime), 2, checkOutTime))
            End If
            dataContext.SubmitChanges()
            ProcessesRunning.Add(Me._backgroundProcess)
            ' The array order here must match how DoWork reads e.Argument. A BackgroundWorker
            ' throws if it is started again while still busy.
            imageLoader.RunWorkerAsync(New Object() {autoIndexPath, docId})
        End If
    End Sub

    Private Sub imageLoader_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles imageLoader.DoWork
        Dim autoIndexPath As String = e.Argument(0)
        Dim docId As Integer = e.Argument(1)

        Try
            Dim t = New ImageExporter.MultiPageExporter(My.Settings.PrimaryConnectionString)
            Dim dataContext = New ServerDataDC()
            ' First throws when no document matches; the Catch below reports that as Failed.
            Dim origFileName = (From d In dataContext.Documents Where d.DocID = docId Select d.DocNumber).First()
            ' Appending the separator lets the file name be concatenated directly, so "C:\Idx" and
            ' "123" give "C:\Idx\123.tif".
            If Not autoIndexPath.EndsWith("\") Then
                autoIndexPath = autoIndexPath + "\"
            End If
            If Not IO.Directory.Exists(autoIndexPath) Then
                IO.Directory.CreateDirectory(autoIndexPath)
            End If
            e.Result = t.ExportMultiPageImage(docId, autoIndexPath + origFileName + ".tif", False, False)
        Catch ex As Exception
            ProcessesRunning.Remove(Me._backgroundProcess)
            Dim res = New ImageExporter.MultiPageExporter.ExportResults
            res.exceptionMessage = ex.Message
            ' Path errors are recognised only by this message prefix, so they get the file-access
            ' message instead of the generic one.
            If ex.Message.StartsWith("Could not find a part of the path") Then
                res.status = ImageExporter.MultiPageExporter.ExportStatus.PathOrFileError
            Else
                res.status = ImageExporter.MultiPageExporter.ExportStatus.Failed
            End If
            e.Result = res
        End Try
        ' Sits outside the Try, so the check-in runs after both success and failure.
        CheckInDoc(docId, Me._systemUserId)


    End Sub

    Private Sub imageLoader_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles imageLoader.RunWorkerCompleted
        ProcessesRunning.Remove(Me._backgroundProcess)
        ' After one error has been shown, later completions in the batch stay silent.
        If BatchErrorReported.ErrorReported = True Then
            Return
        End If
        ' Both DoWork branches leave an ExportResults here; only the two failure statuses lead to
        ' a message.
        Dim res As ImageExporter.MultiPageExporter.ExportResults = e.Result
        If res.status = ImageExporter.MultiPageExporter.ExportStatus.PathOrFileError Then
            BatchErrorReported.ErrorReported = True
            MessageBox.Show("Document could not be processed because the source file or target directory could not be accessed.", "File Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf res.status = ImageExporter.MultiPageExporter.ExportStatus.Failed Then
            BatchErrorReported.ErrorReported = True
            MessageBox.Show("Document could not be processed.", "AutoIndex Export Failure", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
End Namespace
