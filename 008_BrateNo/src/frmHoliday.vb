Namespace BrateNo
''' <summary>
''' Adds a holiday the office is closed on: a fixed day of a month, or the Nth weekday of a month
''' (Week 5 is the last; DayOfWeek 1 Sunday to 7 Saturday, as Weekday counts). OK saves it and
''' closes with DialogResult.OK.
''' </summary>
Public Class frmHoliday

    Private Sub frmHoliday_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For m = 1 To 12
            MonthComboBox.Items.Add(MonthName(m))
        Next
        For d = 1 To 7
            DayOfWeekComboBox.Items.Add(WeekdayName(d, False, FirstDayOfWeek.Sunday))
        Next
        MonthComboBox.SelectedIndex = 0
        WeekComboBox.SelectedIndex = 0
        DayOfWeekComboBox.SelectedIndex = 1
        FixedDateRadioButton.Checked = True
    End Sub

    Private Sub FixedDateRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FixedDateRadioButton.CheckedChanged
        DayNumericUpDown.Enabled = FixedDateRadioButton.Checked
        WeekComboBox.Enabled = Not FixedDateRadioButton.Checked
        DayOfWeekComboBox.Enabled = Not FixedDateRadioButton.Checked
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim month As Integer = MonthComboBox.SelectedIndex + 1
        If NameTextBox.Text.Trim = "" Then
            MessageBox.Show("Please enter the holiday's name.", "Holiday", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            NameTextBox.Focus()
            Exit Sub
        End If
        ' February 29 is allowed: it falls in leap years.
        If FixedDateRadioButton.Checked AndAlso DayNumericUpDown.Value > Date.DaysInMonth(2000, month) Then
            MessageBox.Show(MonthName(month) & " has no day " & DayNumericUpDown.Value & ".", "Holiday", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim holiday As New Holiday With {.Name = NameTextBox.Text.Trim, .Month = month}
        If FixedDateRadioButton.Checked Then
            holiday.Day = CInt(DayNumericUpDown.Value)
        Else
            holiday.Week = WeekComboBox.SelectedIndex + 1
            holiday.DayOfWeek = DayOfWeekComboBox.SelectedIndex + 1
        End If
        Using db As New ServerDataDC()
            db.Holidays.InsertOnSubmit(holiday)
            db.SubmitChanges()
        End Using

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
End Namespace
