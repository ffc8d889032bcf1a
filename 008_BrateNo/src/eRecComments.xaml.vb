' A comments dialog that implements IeRecDialog. Clicking OK marks its status as not cancelled and
' raises Closing with the control itself. The host then reads the outcome through DialogStatus.
Imports System.Windows.Controls
Imports System.Windows

Namespace BrateNo
''' <summary>
''' Interaction logic for eRecComments.xaml
''' </summary>
Partial Public Class eRecComments
    Inherits UserControl
    Implements IeRecDialog

    ''' <summary>
    ''' DialogStatus always returns this same instance, so the host sees the change OkButton_Click
    ''' makes to it.
    ''' </summary>
    Private _status As New eRecDialogStatus
    Private _setTab As Boolean = False
    Private _openToolTips As New Dictionary(Of Integer, ToolTip)

    Public Event Closing As IeRecDialog.ClosingEventHandler Implements IeRecDialog.Closing

    Public ReadOnly Property DialogStatus As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _status
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OkButton_Click(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles OkButton.Click
        ' This is set before Closing is raised, so Closing handlers already see Cancelled as
        ' False.
        _status.Cancelled = False
        RaiseEvent Closing(Me)
    End Sub

    Private Sub eRecComments_Loaded(sender As System.Object, e As System.Windows.RoutedEventArgs) Handles Me.Loaded

    End Sub

    Public Sub ShowDialog(width As Integer, height As Integer, ByRef callback As System.Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
    End Sub
End Class
End Namespace
