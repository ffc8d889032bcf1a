' Keeps one process-wide notification log in shared state, which Add fills and the log view shows.
' It also offers commands to register the main form for server notifications and to copy the log
' as text. Whichever of Log or Add runs first creates the log collection. Both commands are built
' on first access and then reused.
Imports System.Collections.Concurrent
Imports System.ComponentModel
Imports System.Windows.Input
Imports BrateNo.Mvvm

Namespace BrateNo.ViewModel
Public Class NotificationServiceLogViewModel
    Implements INotifyPropertyChanged

    Public Shared Event OnNewEntry As EventHandler(Of Utilities.Contracts.TypeEventArgs(Of List(Of NotificationLogEntry)))

    Private Shared _loggedEntries As SafeObservableCollection(Of NotificationLogEntry)
    Public Shared Property Log() As SafeObservableCollection(Of NotificationLogEntry)
        Get
            If _loggedEntries Is Nothing Then
                _loggedEntries = New SafeObservableCollection(Of NotificationLogEntry)
            End If
            Return _loggedEntries
        End Get
        Private Set(ByVal value As SafeObservableCollection(Of NotificationLogEntry))
            _loggedEntries = value
        End Set
    End Property

    Public Shared Sub Add(logEntry As NotificationLogEntry)
        If _loggedEntries Is Nothing Then
            _loggedEntries = New SafeObservableCollection(Of NotificationLogEntry)
        End If
        _loggedEntries.Add(logEntry)
    End Sub

    Public Shared Sub CleanLog()
        ' Trimming is all or nothing: with 15 or more entries the whole log is emptied, and with
        ' 14 or fewer it is left as it is.
        If _loggedEntries.Count >= 15 Then
            _loggedEntries.Clear()
        End If
    End Sub

#Region " Commands "
    Private _registerClient As RelayCommand
    Public ReadOnly Property RegisterClient() As ICommand
        Get
            If _registerClient Is Nothing Then
                ' The main form is looked up once, when the command is first requested, and the
                ' closure keeps that instance.
                Dim hostForm As frmMain = DirectCast(modMain.MainForm, frmMain)
                _registerClient = New RelayCommand(
                   Sub()
                       hostForm.RegisterWithBrateNoServerNotification()
                   End Sub)
            End If
            Return _registerClient
        End Get
    End Property

    Private _copyToClipboard As RelayCommand
    Public ReadOnly Property CopyToClipboard() As ICommand
        Get
            If _copyToClipboard Is Nothing Then
                _copyToClipboard = New RelayCommand(AddressOf createTextFromLogEntries)
            End If
            Return _copyToClipboard
        End Get
    End Property
#End Region

    Private Sub Notify(propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

#Region " Events "
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#End Region

    Private Sub createTextFromLogEntries()
        Dim sb As New System.Text.StringBuilder
        For Each logEntry As NotificationLogEntry In Log
            ' Each entry becomes a dashed header line with its timestamp, then a message line and
            ' a blank line.
            sb.AppendFormat("----------------Following entry created on {0}--------------{1}", logEntry.EntryDateTime.ToString, Environment.NewLine)
            sb.AppendLine("Message: " & logEntry.Message)
            sb.AppendLine("")
        Next
        ' An empty log produces no text, so the clipboard is left unchanged.
        If sb.Length = 0 Then
            Return
        End If
        System.Windows.Forms.Clipboard.SetText(sb.ToString)
    End Sub
End Class
End Namespace
