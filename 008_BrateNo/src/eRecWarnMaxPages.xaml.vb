' Shows the items of its DataContext in BookTypeList as a dialog and reports whether the user
' accepted or declined. Both buttons record the choice in one status object and then raise Closing
' with the control itself, so a listener reads DialogStatus.Cancelled once the event fires to
' learn the outcome.
Imports System.Windows
Imports System.Windows.Controls

Namespace BrateNo
    Partial Public Class eRecWarnMaxPages
        Inherits UserControl
        Implements IeRecDialog

        ''' <summary>
        ''' Single status instance exposed through DialogStatus; each button click overwrites
        ''' Cancelled before Closing is raised.
        ''' </summary>
        Private _status As New eRecDialogStatus()

        Public Event Closing(ByRef dialog As IeRecDialog) Implements IeRecDialog.Closing
        Public ReadOnly Property DialogStatus As eRecDialogStatus Implements IeRecDialog.DialogStatus
            Get
                Return _status
            End Get
        End Property


        Public Sub New()

            ' This call is required by the designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.

        End Sub

        Private Sub OkayButton_Click(sender As Object, e As RoutedEventArgs) Handles OkayButton.Click
            _status.Cancelled = False
            RaiseEvent Closing(Me)
        End Sub

        Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs) Handles CancelButton.Click
            _status.Cancelled = True
            RaiseEvent Closing(Me)
        End Sub


        Private Sub eRecWarnTimeRange_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
            ' The DataContext is bound directly as the list source, so the list shows whatever
            ' DataContext holds when the control loads.
            BookTypeList.ItemsSource = DataContext
            OkayButton.Focus()
        End Sub

        Public Overloads Sub ShowDialog(width As Integer, height As Integer, ByRef callback As System.Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
            Me.Width = width
            Me.Height = height

        End Sub

    End Class
End Namespace
