' Shows a read-only summary of the rejection reasons chosen across a package's documents and lets
' the user confirm or cancel. ShowDialog sizes the control and fills the summary from the
' DataContext, which must already hold a PackageBinding. Both buttons raise Closing, and only
' Cancel sets Cancelled, so the host reads DialogStatus to tell the outcomes apart.
Imports System.Windows.Controls
Imports System.Windows
Imports System.Windows.Input

Namespace BrateNo
Public Class eRecRejectPrompt
    Implements IeRecDialog

    Private _dialogStatus As New eRecDialogStatus

    Public Event Closing As IeRecDialog.ClosingEventHandler Implements IeRecDialog.Closing

    Private Sub RejectButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles RejectButton.Click
        RaiseEvent Closing(Me)
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles CancelButton.Click
        DialogStatus.Cancelled = True
        RaiseEvent Closing(Me)
    End Sub

    ''' <summary>
    ''' Builds one "InstrumentName: Reason" line for each rejection that is checked or custom (not
    ''' predefined). For example, a document with one checked predefined reason and one typed reason
    ''' gives two lines, and unchecked predefined reasons are skipped. It returns an empty string
    ''' when nothing qualifies.
    ''' </summary>
    Private Function GetRejectionList() As String
        Dim b As eRecording.UI.PackageBinding = Me.DataContext
        Dim s As String = String.Empty
        For Each d As eRecording.UI.DocumentBinding In b.Documents
            For Each r As eRecording.UI.RejectionBinding In From rr In d.Rejections Where rr.IsChecked Or Not rr.Predefined
                s += d.InstrumentName & ": " & r.Reason & Environment.NewLine
            Next
        Next
        Return s
    End Function

    Public ReadOnly Property DialogStatus() As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _dialogStatus
        End Get
    End Property

    Public Sub ShowDialog(ByVal width As Integer, ByVal height As Integer, ByRef callback As System.Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
        Me.Height = height
        RejectionReasons.Text = GetRejectionList()
    End Sub

    ''' <summary>
    ''' Tab on Cancel sends focus back to Reject and is marked handled, so focus cycles between the
    ''' two buttons.
    ''' </summary>
    Private Sub CancelButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Input.KeyEventArgs) Handles CancelButton.KeyDown
        If e.Key = Key.Tab Then
            RejectButton.Focus()
            e.Handled = True
        End If
    End Sub
End Class
End Namespace
