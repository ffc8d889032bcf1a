' Edits the rejection reasons of one document. Predefined reasons fill a list, custom reasons
' carried over from an earlier rejection are shown as text, and the current custom reason goes
' into an editable box. Reject first checks CanReject, then replaces the document's current custom
' reason with the box's text and raises Closing with Cancelled cleared. Cancel raises Closing with
' Cancelled set. The document's Rejections list is changed in place.
Imports System.Windows.Controls
Imports BrateNo.eRecording.UI
Imports System.Windows.Input
Imports System.Windows

Namespace BrateNo
Public Class eRecRejection
    Implements IeRecDialog

    Private _status As New eRecDialogStatus, _document As DocumentBinding

    Public Event Closing As IeRecDialog.ClosingEventHandler Implements IeRecDialog.Closing

    Public Sub New(ByRef document As DocumentBinding)
        MyBase.New()
        Me.InitializeComponent()
        _document = document

        ReasonList.ItemsSource = From r In document.Rejections Where r.Predefined
        For Each r In From rr In document.Rejections Where Not rr.Predefined And rr.IsFromPrevious
            txtPrevRejections.Text += r.Reason & Environment.NewLine
        Next
        ' Only the first current custom reason is loaded, which matches the single entry Reject
        ' writes back.
        With From e In document.Rejections Where Not e.IsFromPrevious And Not e.Predefined
            If .Any Then AdditionalReason.Text = .First.Reason
        End With

        _status.Tag = Me
        _status.Cancelled = False
    End Sub

    Private Sub RejectButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles RejectButton.Click
        If Not CanReject() Then
            System.Windows.MessageBox.Show("Please enter or select at least one rejection reason.", "No reason chosen", MessageBoxButton.OK, MessageBoxImage.Exclamation)
        Else
            ' Removes every current custom reason before adding the box's text, so the document
            ' keeps at most one, and an empty box leaves none. Previous and predefined entries are
            ' kept.
            _document.Rejections.RemoveAll(Function(r) Not r.IsFromPrevious And Not r.Predefined)
            If Not String.IsNullOrEmpty(AdditionalReason.Text) Then _document.Rejections.Add(New eRecording.UI.RejectionBinding With {.Reason = AdditionalReason.Text})

            _status.Cancelled = False
            RaiseEvent Closing(Me)
        End If
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles CancelButton.Click
        _status.Cancelled = True
        RaiseEvent Closing(Me)
    End Sub

    Public ReadOnly Property DialogStatus() As eRecDialogStatus Implements IeRecDialog.DialogStatus
        Get
            Return _status
        End Get
    End Property

    Private Sub eRecRejection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Input.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter goes through the same validation and close path as the Reject button.
        If e.Key = Key.Enter Then RejectButton_Click(Me, e)
    End Sub

    Private Function CanReject() As Boolean
        ' Passes when any non-previous reason is checked or the box has text. For example, an
        ' empty box with only previous reasons fails and shows the warning.
        Dim checkedRejections = From r In _document.Rejections Where Not r.IsFromPrevious And r.IsChecked
        Return checkedRejections.Any Or Not String.IsNullOrEmpty(AdditionalReason.Text)
    End Function

    Public Sub ShowDialog(ByVal width As Integer, ByVal height As Integer, ByRef callback As System.Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
        Me.Width = width
        Me.Height = height
    End Sub

    Private Sub CancelButton_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Input.KeyEventArgs) Handles CancelButton.KeyDown
        ' Tab on Cancel wraps focus back to the reason box and is marked handled.
        If e.Key = Key.Tab Then
            AdditionalReason.Focus()
            e.Handled = True
        End If
    End Sub
End Class
End Namespace
