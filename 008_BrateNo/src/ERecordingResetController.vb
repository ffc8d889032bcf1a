' Resets one eRecording request package on a background worker and reports the outcome through the
' IProgressable events. The constructor records the package's starting queue and wires the worker
' so that Start runs Reset off the caller's thread. Reset checks the package status, hands the
' reset to ERecordingStateController and gathers any failure text in the shared error list. Two
' callbacks given to that controller let it send a status-changed notification with the before and
' after queues, and ask the owning form to close, which also marks the package for disposal once
' Reset ends.
Imports ERecordingModule
Imports BrateNo.eRecording.UI
Imports BrateNo.eRecording.DomainBusinessLogic.eRecording
Imports Telerik.Windows.Controls


Namespace BrateNo
Public Class ERecordingResetController
    Implements IProgressable

    Private _documentBindings As New List(Of DocumentBinding)
    Private _eRecordingThread As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
    ''' <summary>
    ''' Filled from the worker thread and the completion handler; Errors returns this same list, so
    ''' it is the only place callers can learn that a reset failed.
    ''' </summary>
    Private _errorMessages As List(Of String) = New List(Of String)
    Private _requestPackage As IRequestPackage = Nothing
    ''' <summary>
    ''' Set only by CloseFormHandler and read by CleanUp at the end of Reset.
    ''' </summary>
    Private _shouldDispose As Boolean = False

    Public Event ProcessComplete As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessComplete
    Public Event ProcessFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessFailed
    Public Event ProcessProgressed As EventHandler(Of System.ComponentModel.ProgressChangedEventArgs) Implements IProgressable.ProcessProgressed
    Public Event ProcessStarting As EventHandler(Of System.ComponentModel.DoWorkEventArgs) Implements IProgressable.ProcessStarting
    Public Event StepFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.StepFailed

    Public Event CloseForm As EventHandler

    Public ReadOnly Property Title As String Implements IProgressable.Title
        Get
            Return "eRecording Package Resetting"
        End Get
    End Property

    Public ReadOnly Property Span As Integer Implements IProgressable.Span
        Get
            Return 100
        End Get
    End Property

    Public ReadOnly Property Errors As List(Of String)
        Get
            Return _errorMessages
        End Get
    End Property

    Public Property OriginalQueue As Integer
    Public Property TargetQueue As Integer

    Public Sub New(requestPackage As IRequestPackage)
        _requestPackage = requestPackage

        ' Captured before any reset so that SendNotification can report it as the previous queue.
        OriginalQueue = requestPackage.CurrentQueueId

        AddHandler _eRecordingThread.RunWorkerCompleted, AddressOf FinishedProcessing
        ' The lambda ignores the DoWork arguments and drops Reset's Boolean result, so the
        ' worker's result stays empty and success or failure shows only through Errors.
        AddHandler _eRecordingThread.DoWork, Sub() Reset(_requestPackage)
    End Sub

    Public Sub Start() Implements IProgressable.Start
        ' A second Start while a reset is running is ignored, since RunWorkerAsync would throw if
        ' the worker were busy.
        If Not _eRecordingThread.IsBusy Then
            _eRecordingThread.RunWorkerAsync()
        End If
    End Sub

    Public Function Reset(requestPackage As IRequestPackage) As Boolean
        Dim result As Boolean = False

        ' Only a package whose status check passes is reset; any other package gets a message and
        ' a False result.
        If Repository.Packages.IsPackageStatusReceived(requestPackage.ePackageId) = True Then
            Dim erController As New ERecordingStateController()
            erController.CloseTabCallback = AddressOf CloseFormHandler
            erController.SendStatusCallback = AddressOf SendNotification
            Try
                ' If the controller throws, TargetQueue keeps its previous value.
                TargetQueue = erController.Reset(requestPackage)
                result = True
            Catch ex As Exception
                _errorMessages.Add(ex.Message)
            End Try
        Else
            _errorMessages.Add("This Package's status is no longer Pending. It cannot be reset at this time.")
        End If

        ' Runs on every path, after the controller has had a chance to call CloseFormHandler.
        CleanUp()
        Return result
    End Function

    Private Sub FinishedProcessing(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Error IsNot Nothing Then
            _errorMessages.Add(e.Error.Message)
        End If
        ' Always raises ProcessComplete with no error and Cancelled set to False, never
        ' ProcessFailed, so listeners must check Errors.
        RaiseEvent ProcessComplete(sender, New System.ComponentModel.RunWorkerCompletedEventArgs(Me, Nothing, False))
    End Sub

    Private Sub SendNotification(e As Utilities.Contracts.TypeEventArgs(Of IRequestPackage))
        If e.Value IsNot Nothing Then
            Dim request As IRequestPackage = e.Value
            Dim item As BrateNoNotificationModule.INotification = BrateNoNotificationModule.MessageFactory.GetContainer(BrateNoNotificationModule.NotifyType.StatusChanged)
            item.Message = "eRecord Has Been Reset"
            Dim package As New BrateNoNotificationModule.ERecordNotificationPackage()
            package.Id = request.ePackageId
            package.Number = request.PackageNumber
            package.CurrentQueueId = TargetQueue
            package.PreviousQueueId = OriginalQueue
            ' Uses the request's CurrentQueueId as it stands when the callback fires, not the
            ' saved TargetQueue.
            package.RelatedUserIds = ERecordingModule.Repository.Workflows.GetUsersAllowedAccessToQueue(request.CurrentQueueId)
            item.Data = package
            ' Any exception while reaching the main form or notifying is discarded, so it never
            ' reaches the controller or the error list.
            Try
                Dim main As frmMain = MainForm
                main.NotificationConnector.Notify(item)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub CloseFormHandler()
        _shouldDispose = True
        RaiseEvent CloseForm(Me, Nothing)
    End Sub

    Private Sub CleanUp()
        If _shouldDispose Then
            ' Disposal happens only when a close was requested and the package implements
            ' IDisposable.
            If TypeOf _requestPackage Is IDisposable Then
                CType(_requestPackage, IDisposable).Dispose()
            End If
        End If
    End Sub
End Class
End Namespace
