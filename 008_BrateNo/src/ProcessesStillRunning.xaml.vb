' Shows the background processes that were running when the control opened, and checks them once a
' second on the dispatcher thread. A snapshot copy feeds the list, so finished processes stay
' visible but are marked as not running. The count label follows the live modMain.ProcessesRunning
' collection instead. When the live count reaches zero, the main form is closed; Cancel stops the
' checks and raises FormCloseRequest for the host to handle.
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Threading
Imports Eyefinder
Namespace BrateNo
Public Class ProcessesStillRunning

    Public Delegate Sub FormCloseRequestEventHandler()
    Public Event FormCloseRequest As FormCloseRequestEventHandler
    Public formTimer As New DispatcherTimer
    ''' <summary>
    ''' Snapshot of the processes seen at open: entries are flagged but never removed.
    ''' </summary>
    Private _processesWhenOpened As List(Of BackgroundProcess) = New List(Of BackgroundProcess)



    Public Sub New()
        ' This call is required by the designer.
        If Not DesignerProperties.GetIsInDesignMode(Me) Then
            InitializeComponent()
            Me.DataContext = modMain.ProcessesRunning
            _processesWhenOpened = CloneProcesses()
            ' Pluralises the label: a count of 1 gives "1 Process" and 3 gives "3 Processes".
            ProcessNumberLabel.Content = CStr(modMain.ProcessesRunning.Count) & " Process" & _
                If(modMain.ProcessesRunning.Count = 1, "", "es")
            formTimer.Interval = TimeSpan.FromSeconds(1)
            AddHandler formTimer.Tick, AddressOf formTimer_Tick
            formTimer.Start()
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub CancelButton_Click(sender As Object, e As Windows.RoutedEventArgs) Handles CancelButton.Click
        ' Stopped first so that no later tick can close the main form after the host was asked to
        ' close this control.
        formTimer.Stop()
        RaiseEvent FormCloseRequest()
    End Sub

    Private Sub formTimer_Tick(sender As Object, e As EventArgs)
        For bkpI As Integer = 0 To _processesWhenOpened.Count - 1
            Dim bkp As BackgroundProcess = _processesWhenOpened(bkpI)
            ' An entry counts as finished when its id is gone from the live list or its expiry
            ' time has passed.
            If Not modMain.ProcessesRunning.Where(Function(x) x.BackgroundProcessId = bkp.BackgroundProcessId).Any _
                Or bkp.Expires < Now Then
                _processesWhenOpened(bkpI).IsRunning = False
                ProcessList.DataContext = _processesWhenOpened
                ProcessList.Items.Refresh()
            End If
        Next
        ProcessNumberLabel.Content = CStr(modMain.ProcessesRunning.Count) & " Process" & _
            If(modMain.ProcessesRunning.Count = 1, "", "es")
        If modMain.ProcessesRunning.Count = 0 Then
            ' Sleeps on the UI thread, so the window stays frozen for a second before the main
            ' form closes.
            Threading.Thread.Sleep(TimeSpan.FromSeconds(1))
            modMain.MainForm.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds new objects field by field, so IsRunning can be changed on the snapshot without
    ''' assigning to the live entries.
    ''' </summary>
    Private Function CloneProcesses() As List(Of BackgroundProcess)
        Dim results As New List(Of BackgroundProcess)
        For Each bkp As BackgroundProcess In modMain.ProcessesRunning
            Dim newBkp As New BackgroundProcess
            newBkp.BackgroundProcessId = bkp.BackgroundProcessId
            newBkp.BackgroundWorker = bkp.BackgroundWorker
            newBkp.CanCancel = bkp.CanCancel
            newBkp.IsRunning = bkp.IsRunning
            newBkp.ProcessName = bkp.ProcessName
            newBkp.StartTime = bkp.StartTime
            newBkp.Expires = bkp.Expires
            results.Add(newBkp)
        Next
        Return results
    End Function
End Class
End Namespace
