' Runs one eRecording request package through a state controller on a BackgroundWorker and reports
' the outcome through IProgressable events. Start launches the worker, whose DoWork handler calls
' Process with the package and the document bindings captured by the constructor. When Process
' returns, FinishedProcessing raises ProcessComplete or ProcessFailed. Process connects the state
' controller's receipt, close-tab and status callbacks to this class, saves the package on success
' and otherwise collects messages into Errors. CloseFormHandler sets a flag that CleanUp reads at
' the end of Process to decide whether to dispose the package.
Imports Atalasoft.Imaging
Imports ERecordingModule
Imports ERecordingModule.TypeDefinition

Namespace BrateNo


Partial Public Class ERecordingController
    Implements IProgressable


#Region "Public Events"
    Public Event ProcessComplete As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessComplete
    Public Event ProcessFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.ProcessFailed
    Public Event ProcessProgressed As EventHandler(Of System.ComponentModel.ProgressChangedEventArgs) Implements IProgressable.ProcessProgressed
    Public Event ProcessStarting As EventHandler(Of System.ComponentModel.DoWorkEventArgs) Implements IProgressable.ProcessStarting
    Public Event StepFailed As EventHandler(Of System.ComponentModel.RunWorkerCompletedEventArgs) Implements IProgressable.StepFailed
    Public Event CloseForm As EventHandler
#End Region
#Region "Private Members"
    ''' <summary>
    ''' Replaced with the bindings passed to Process once the package status check passes.
    ''' </summary>
    Private _documentBindings As New List(Of BrateNo.eRecording.UI.DocumentBinding)
    Private _eRecordingThread As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Messages accumulate across runs, since nothing in this class clears the list; Errors returns
    ''' this same instance.
    ''' </summary>
    Private _errorMessages As New List(Of String)
    Private _requestPackage As IRequestPackage = Nothing
    ''' <summary>
    ''' Set only by CloseFormHandler; CleanUp disposes the package only when this is True.
    ''' </summary>
    Private _shouldDispose As Boolean = False
#End Region
    Public ReadOnly Property Title As String Implements IProgressable.Title
        Get
            Return "eRecording Package Processing"
        End Get
    End Property

    Public ReadOnly Property Span As Integer Implements IProgressable.Span
        Get
            Return 100
        End Get
    End Property

#Region "Constructor"
    Public Sub New(ByVal requestPackage As IRequestPackage, ByVal documentBindings As List(Of BrateNo.eRecording.UI.DocumentBinding))
        MyBase.New()
        _requestPackage = requestPackage
        AddHandler _eRecordingThread.RunWorkerCompleted, AddressOf FinishedProcessing
        ' The lambda discards the Boolean that Process returns, so the worker completes without
        ' error even when Process returns False; callers must inspect Errors to tell success from
        ' failure.
        AddHandler _eRecordingThread.DoWork, Sub() Process(_requestPackage, documentBindings)
    End Sub
#End Region

    Public Sub Start() Implements IProgressable.Start
        ' A call while the worker is still running is ignored, because RunWorkerAsync would
        ' otherwise throw InvalidOperationException.
        If _eRecordingThread.IsBusy = False Then
            _eRecordingThread.RunWorkerAsync()
        End If
    End Sub

    Public ReadOnly Property Errors() As List(Of String)
        Get
            Return _errorMessages
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when the status check passes and the state controller reports
    ''' StepStatus.Complete, after the package has been saved.
    ''' </summary>
    Public Function Process(ByVal requestPackage As IRequestPackage, ByVal documentBindings As List(Of BrateNo.eRecording.UI.DocumentBinding)) As Boolean
        Dim result As Boolean = False
        ' A package whose stored status is no longer received is turned away with a message, and
        ' CleanUp still runs.
        If ERecordingModule.Repository.Packages.IsPackageStatusReceived(requestPackage.ePackageId) Then
            _documentBindings = documentBindings

            Dim stateController As New ERecordingStateController
            stateController.CreateReceiptCallback = AddressOf Me.CreateReceiptHandler
            stateController.CloseTabCallback = AddressOf Me.CloseFormHandler
            stateController.SendStatusCallback = AddressOf SendNotification
            Try
                ' The callbacks assigned above give the state controller its way to create
                ' receipts, close the tab and send status notifications.
                Dim resultStatus As StepStatus = stateController.Process(requestPackage)
                If resultStatus = StepStatus.Complete Then
                    ERecordingModule.Repository.Packages.SavePackage(requestPackage)
                Else
                    Dim messages As New List(Of String)
                    For Each item In stateController.Messages
                        ' Split breaks each message at Environment.NewLine, so a message holding
                        ' two lines becomes two separate entries in Errors.
                        messages.AddRange(Split(item, Environment.NewLine))
                    Next
                    _errorMessages.AddRange(messages)
                    ' The Catch below handles this throw and appends its text after the step
                    ' messages, so a failed run ends with those messages followed by "Processing
                    ' package failed."
                    Throw New Exception("Processing package failed.")
                End If
                result = True
            Catch ex As Exception
                _errorMessages.Add(ex.Message)
                result = False
            End Try

        Else
            _errorMessages.Add("This Package's status is no longer Pending. It cannot be processed at this time.")
            result = False
        End If

        ' Runs on every path out of the status check, so a close requested during processing
        ' disposes the package before the worker completes.
        CleanUp()
        Return result
    End Function

    Private Function ConvertPackageReceipt(ByVal receipt As Object) As BrateNo.Automation.Receipts.Receipt
        Dim result As BrateNo.Automation.Receipts.Receipt = Nothing
        Try
            ' A failed cast is rethrown as InvalidCastException naming the expected type, with the
            ' original exception kept as InnerException.
            result = CType(receipt, BrateNo.Automation.Receipts.Receipt)
        Catch ex As Exception
            Throw New InvalidCastException("The value assigned to the property Package.Receipt is not castable to the Automation.Receipts.Receipt Type.", ex)
        End Try

        Return result
    End Function

    Private Sub FinishedProcessing(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' An exception thrown by the worker is added to Errors and reported through ProcessFailed.
        ' Otherwise reports not cancelled and no error, with this controller as the result.
        If e.Error IsNot Nothing Then
            _errorMessages.Add(e.Error.Message)
            RaiseEvent ProcessFailed(sender, e)
            Return
        End If
        RaiseEvent ProcessComplete(sender, New System.ComponentModel.RunWorkerCompletedEventArgs(Me, Nothing, False))
    End Sub

    Private Sub SendNotification(ByVal e As Utilities.Contracts.TypeEventArgs(Of IRequestPackage))
        If Not e.Value Is Nothing Then
            Dim package As IRequestPackage = e.Value

            Dim notification As BrateNoNotificationModule.INotification = BrateNoNotificationModule.MessageFactory.GetContainer(BrateNoNotificationModule.NotifyType.ERecord)
            notification.Message = ("eRecord Status Change")
            Dim eRecordNotificationPackage As New BrateNoNotificationModule.ERecordNotificationPackage()
            eRecordNotificationPackage.Id = package.ePackageId
            eRecordNotificationPackage.Number = package.PackageNumber
            eRecordNotificationPackage.CurrentQueueId = package.CurrentQueueId
            ' PreviousQueueId is always sent as 0; only the current queue and the users allowed
            ' access to it come from the package.
            eRecordNotificationPackage.PreviousQueueId = 0
            eRecordNotificationPackage.RelatedUserIds = ERecordingModule.Repository.Workflows.GetUsersAllowedAccessToQueue(package.CurrentQueueId)
            notification.Data = eRecordNotificationPackage
            notification.Type = BrateNoNotificationModule.NotifyType.ERecord
            Try
                ' Any failure in reaching the main form or sending the notification is swallowed,
                ' so a notification problem does not stop the workflow that triggered it.
                Dim mainForm As frmMain = CType(modMain.MainForm, frmMain)
                mainForm.NotificationConnector.Notify(notification)
            Catch ex As Exception

            End Try
        End If
    End Sub

#Region "Called By Child Forms And Classes"

    Private Sub CloseFormHandler()
        _shouldDispose = True
        ' The flag is set before the event so that the CleanUp at the end of Process disposes the
        ' package.
        RaiseEvent CloseForm(Me, Nothing)
    End Sub

    Private Sub CleanUp()
        If _shouldDispose Then
            ' Disposal happens only when the package implementation also implements IDisposable;
            ' other packages are left alone.
            If TypeOf _requestPackage Is IDisposable Then
                Dim disposable As IDisposable = CType(_requestPackage, IDisposable)
                disposable.Dispose()
            End If
        End If
    End Sub

#End Region

    Private Class CreatedRelations
        Public Property RelatedId As Integer
        Public Property DocumentId As Integer
    End Class


End Class
End Namespace
