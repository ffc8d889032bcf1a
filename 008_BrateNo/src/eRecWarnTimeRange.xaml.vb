' Asks for a receipt time in a dialog whose date picker and time picker are kept merged into one
' DateTime. OK will not close until a time is selected; it beeps and refocuses the time picker
' instead. Otherwise OK and Cancel record the choice in the shared status and raise Closing with
' the control. An application option picks the time display format at construction.
Imports System.Windows
Imports System.Windows.Controls
Imports Telerik.Windows.Controls

Namespace BrateNo
    Partial Public Class eRecWarnTimeRange
        Inherits UserControl
        Implements IeRecDialog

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
            ' Only the exact string "yes" switches to the long format; any other value keeps the
            ' picker's default format.
            If AppOptions.GetOption("use_long_time_format") = "yes" Then
                ReceiptTimePicker.DisplayFormat = Telerik.Windows.Controls.DateTimePickerFormat.Long
            End If
            ' Add any initialization after the InitializeComponent() call.

        End Sub

        Private Sub OkayButton_Click(sender As Object, e As RoutedEventArgs) Handles OkayButton.Click
            If ReceiptTimePicker.SelectedTime Is Nothing Then
                Beep()
                ReceiptTimePicker.Focus()
            Else
                _status.Cancelled = False
                RaiseEvent Closing(Me)
            End If
        End Sub

        Private Sub CancelButton_Click(sender As Object, e As RoutedEventArgs) Handles CancelButton.Click
            _status.Cancelled = True
            RaiseEvent Closing(Me)
        End Sub


        Private Sub eRecWarnTimeRange_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded
            CancelButton.Focus()
            ' t is an empty Nullable, so assigning it clears any preset time when the header reads
            ' "Enter Time", and the user must pick one before OK accepts.
            Dim t As New Nullable(Of TimeSpan)
            If WarningHeader.Text = "Enter Time" Then
                ReceiptTimePicker.SelectedTime = t
            End If
        End Sub
        Public Overloads Sub ShowDialog(width As Integer, height As Integer, ByRef callback As System.Action(Of IeRecDialog)) Implements IeRecDialog.ShowDialog
            Me.Width = width
            Me.Height = height

        End Sub


        Private Sub ReceiptTimePicker_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles ReceiptTimePicker.SelectionChanged
            syncDateAndTime()
        End Sub

        Private Sub syncDateAndTime()
            If ReceiptDatePicker.SelectedDate IsNot Nothing AndAlso ReceiptTimePicker.SelectedDate IsNot Nothing Then

                ' Adds the chosen time of day to the date part of the date picker: a date at
                ' midnight plus 14:30 gives that same day at 14:30. Both pickers are then set to
                ' this value so they agree.
                Dim combinedDate As Nullable(Of DateTime) = ReceiptDatePicker.SelectedDate.Value.Date + ReceiptTimePicker.SelectedTime

                ReceiptDatePicker.SelectedDate = combinedDate
                ReceiptTimePicker.SelectedDate = combinedDate
            End If
        End Sub
    End Class
End Namespace
