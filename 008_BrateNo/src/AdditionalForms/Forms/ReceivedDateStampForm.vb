' Shows a ticking clock started from the server's date and time, and prints a configurable
' "received" stamp text a chosen number of times. A one-second timer advances a locally held date
' rather than asking the server again, and every change goes through UpdateDateLabel into the
' clock label. Manual entry stops the clock and takes its date from the date picker and time box.
' Unchecking the stop-clock box restarts ticking and leaves manual mode. Printing parses the label
' text back, so the stamp matches what is displayed, to the second.
Namespace BrateNo.AdditionalForms.Forms
Public Class ReceivedDateStampForm
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Enabled on load, toggled by the stop-clock box, and stopped and disposed when the form
    ''' closes.
    ''' </summary>
    Private WithEvents _timer As New Timer
    ''' <summary>
    ''' Re-read from the server only on load and by CurrentTimeButton; otherwise it moves forward
    ''' only through timer ticks.
    ''' </summary>
    Private _currentDate As DateTime

    Private Sub ManualEntryCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ManualEntryCheckBox.CheckedChanged

        If ManualEntryCheckBox.Checked = True Then
            ' Checking this fires its handler, which disables the timer so ticks do not overwrite
            ' the custom date parsed below.
            StopClockCheckBox.Checked = True
            CustomEntryGroupBox.Enabled = True
            PrintStampButton.Enabled = False
            ' The joined date and time text is parsed with the current culture, and text that does
            ' not parse throws here.
            _currentDate = DateTime.Parse(CustomDatePicker.Text + " " + CustomTimeEdit.Text)
            UpdateDateLabel()
        Else
            CustomEntryGroupBox.Enabled = False
            PrintStampButton.Enabled = True
        End If
    End Sub

    Private Sub StopClockCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopClockCheckBox.CheckedChanged
        If StopClockCheckBox.Checked Then
            _timer.Enabled = False
            StopClockCheckBox.Text = "Start Clock"
        Else
            UpdateDateLabel()
            _timer.Enabled = True
            StopClockCheckBox.Text = "Stop Clock"
            ' Clearing manual entry runs its handler, which disables the custom group and
            ' re-enables printing.
            ManualEntryCheckBox.Checked = False
        End If
    End Sub

    Private Sub AcceptCustomButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AcceptCustomButton.Click
        If CustomDatePicker.Date Is Nothing Then
            Beep()
            CustomDatePicker.Focus()

        Else
            StopClockCheckBox.Checked = True
            _currentDate = DateTime.Parse(CustomDatePicker.Text + " " + CustomTimeEdit.Text)
            UpdateDateLabel()
        End If
    End Sub

    Private Sub PrintStampButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintStampButton.Click
        PrintStamp()
    End Sub

    Private Sub ReceivedDateStampForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _timer.Stop()
        _timer.Dispose()
        Dispose()
    End Sub

    Private Sub ReceivedDateStampForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainWindowSaver.Attach(Me)
        _timer.Interval = 1000
        _currentDate = GetServerDateAndTime()
        CustomDatePicker.Date = _currentDate
        _timer.Enabled = True

        UpdateDateLabel()
    End Sub

    Private Sub CurrentTimeButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CurrentTimeButton.Click
        _currentDate = GetServerDateAndTime()
        UpdateDateLabel()
    End Sub

    Private Sub _timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timer.Tick
        ' Time moves on by counted ticks alone, so the shown clock can drift from the server
        ' clock.
        _currentDate = _currentDate.AddSeconds(1)
        UpdateDateLabel()
    End Sub
    Private Sub UpdateDateLabel()
        ClockLabel.Text = _currentDate.ToString("MM/dd/yyyy hh:mm:ss tt", Globalization.CultureInfo.CreateSpecificCulture("en-US"))
    End Sub

    Private Sub PrintStamp()
        ' Parsing the en-US label text keeps whole seconds only, so the stamp uses exactly the
        ' displayed time.
        Dim stampDate As DateTime = DateTime.Parse(ClockLabel.Text, Globalization.CultureInfo.CreateSpecificCulture("en-US"))
        For stampCounter As Integer = 1 To Convert.ToInt32(CountNumericUpDown.Value)
            Try
                Dim format As String = AppOptions.GetOption("received_stamp_text")
                ' An empty option value falls back to the built-in template.
                If format = "" Then
                    format = "Received on [short_date] at [short_time]"
                End If

                ' Each placeholder is replaced literally, and any other bracketed token stays in
                ' the output as typed.
                format = format.Replace("[short_date]", stampDate.ToShortDateString())
                format = format.Replace("[long_date]", stampDate.ToLongDateString())
                format = format.Replace("[short_time]", stampDate.ToShortTimeString())
                format = format.Replace("[long_time]", stampDate.ToLongTimeString())

                SendValidationText(format)
            Catch ex As Exception
                Beep()
                MessageBox.Show("An error occurred while trying to print the stamp.", "Stamp Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next
    End Sub

    Private Sub StopClockCheckBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StopClockCheckBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter toggles the box as a click would, which fires the CheckedChanged handler
            ' above.
            StopClockCheckBox.Checked = Not StopClockCheckBox.Checked
        End If
    End Sub
End Class
End Namespace
