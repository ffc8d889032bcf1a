' Implements a dialog that closes when OK is clicked. The click marks the status object exposed
' through DialogStatus as not cancelled, then raises Closing with this view, so handlers can read
' the outcome from that status.
Imports System.Collections.Generic
Imports System.Windows
Imports System.Windows.Controls

Namespace BrateNo
Public Partial Class eRecExceedsMax
    Implements IeRecDialog
    Private _status As New eRecDialogStatus
    Private _setTab As Boolean = False
    Private _openToolTips As New Dictionary(Of Integer, ToolTip)

    Public Event Closing(ByRef View As IeRecDialog) Implements IeRecDialog.Closing

    Public ReadOnly Property DialogStatus As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _status
        End Get
    End Property

    Private Sub OkButton_Click(sender As Object, e As RoutedEventArgs) Handles OkButton.Click
        ' Set before Closing is raised, so handlers already see the dialog as confirmed.
        _status.Cancelled = False
        RaiseEvent Closing(Me)
    End Sub

    Public Sub ShowDialog(width As Integer, height As Integer, ByRef callback As System.Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
    End Sub
End Class
End Namespace
