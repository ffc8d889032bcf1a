' Shows an accept-or-cancel prompt that acts as an IeRecDialog. ShowDialog sizes the control to
' the given width and height. Each button records its choice in the status object and then raises
' Closing.
Imports System.Windows

Namespace BrateNo

Partial Public Class eRecResetPrompt : Implements IeRecDialog
    ''' <summary>
    ''' DialogStatus returns this same instance, so a Cancelled value set by a button is visible to
    ''' callers.
    ''' </summary>
    Dim _status As eRecDialogStatus = New eRecDialogStatus

    Public Event Closing As IeRecDialog.ClosingEventHandler Implements IeRecDialog.Closing

    Public ReadOnly Property DialogStatus As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _status
        End Get
    End Property

    Public Sub ShowDialog(ByVal width As Integer, ByVal height As Integer, ByRef callback As Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog

        Me.Width = width
        Me.Height = height

    End Sub

    Private Sub AcceptButton_Click(sender As Object, e As RoutedEventArgs) Handles AcceptButton.Click
        ' The status is set before Closing is raised, so Closing handlers read the choice that was
        ' just made.
        _status.Cancelled = False
        RaiseEvent Closing(Me)
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs) Handles CancelButton.Click
        _status.Cancelled = True
        RaiseEvent Closing(Me)
    End Sub
End Class

End Namespace
