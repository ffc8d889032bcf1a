Imports System.ComponentModel

Namespace BrateNo
''' <summary>
''' Shows the progress of an IProgressable while Start runs it on a background thread, then raises
''' ProcessFinished on the screen's thread with the job's completion (its Result and Error).
''' </summary>
Public Class ProcessIndicatorControl
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Private ReadOnly _progress As System.Windows.Forms.ProgressBar
    Private WithEvents _worker As BackgroundWorker
    Private WithEvents _process As IProgressable
    Private _completion As RunWorkerCompletedEventArgs

    ''' <summary>Raised on the screen's thread when the job has ended.</summary>
    Public Event ProcessFinished As RunWorkerCompletedEventHandler

    Public Sub New(ByVal process As IProgressable)
        _process = process
        lblStatus = New System.Windows.Forms.Label With {.Dock = DockStyle.Top, .Height = 24, .TextAlign = ContentAlignment.MiddleCenter,
                                                         .Text = If(process Is Nothing, "", process.Title)}
        _progress = New System.Windows.Forms.ProgressBar With {.Dock = DockStyle.Top, .Height = 18, .Style = ProgressBarStyle.Marquee}
        Controls.Add(_progress)
        Controls.Add(lblStatus)
        Size = New Size(360, 48)
        _worker = New BackgroundWorker With {.WorkerReportsProgress = True}
    End Sub

    ''' <summary>Runs the job's Start on a background thread.</summary>
    Public Sub Start()
        If _worker.IsBusy Then Return
        _completion = Nothing
        _worker.RunWorkerAsync()
    End Sub

    Private Sub _worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles _worker.DoWork
        If _process IsNot Nothing Then _process.Start()
    End Sub

    Private Sub _process_ProcessProgressed(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles _process.ProcessProgressed
        _worker.ReportProgress(e.ProgressPercentage, e.UserState)
    End Sub

    Private Sub _worker_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles _worker.ProgressChanged
        If TypeOf e.UserState Is String Then lblStatus.Text = CStr(e.UserState)
    End Sub

    Private Sub _process_ProcessComplete(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _process.ProcessComplete
        ' A failure reported before completion is kept when completion carries no error.
        If _completion Is Nothing OrElse _completion.Error Is Nothing OrElse e.Error IsNot Nothing Then _completion = e
    End Sub

    Private Sub _process_ProcessFailed(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _process.ProcessFailed
        _completion = e
    End Sub

    Private Sub _worker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles _worker.RunWorkerCompleted
        Dim result = If(e.Error IsNot Nothing, e, If(_completion, e))
        If result.Error IsNot Nothing Then lblStatus.Text = result.Error.Message
        RaiseEvent ProcessFinished(Me, result)
    End Sub
End Class
End Namespace
