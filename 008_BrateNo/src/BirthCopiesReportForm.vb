' Collects record-date, document-number and serial-number ranges, checks that at least one
' criterion is present, then runs a BirthCopiesReport and shows its document in a preview window
' parented to this form's owner. Once a preview is shown, the _previewOpen flag makes Cancel and
' Preview hide this form, and the preview's Closing event closes it through CloseMe.
Imports BrateNo

Namespace BrateNo
Public Class BirthCopiesReportForm

    ''' <summary>
    ''' Set after a preview opens, so Cancel hides the form instead of closing it with a Cancel
    ''' result.
    ''' </summary>
    Private _previewOpen As Boolean = False

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        If Me._previewOpen Then
            Me.Hide()
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub PreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click
        ' DoEvents lets the wait cursor paint before the report runs on this thread.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.DoReport()
        Me.Cursor = Cursors.Default
        Application.DoEvents()
        ' Hides only once a preview has opened, so a first attempt that fails validation leaves
        ' the form visible.
        If Me._previewOpen Then Me.Hide()
    End Sub

    Private Sub DoReport()

        If Not ValidateForm() Then
            MessageBox.Show("Please enter search criteria before running report.", "Invalid Criteria", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim prev As New frmPreview(Me)
            Dim rpt As New BirthCopiesReport()
            rpt.StartDate = Me.RecordDateFromDatePicker.Date
            rpt.EndDate = Me.RecordDateToDatePicker.Date
            rpt.StartDocNumber = Me.DocumentNumberFromTextBox.Text
            rpt.EndDocNumber = Me.DocumentNumberToTextBox.Text
            rpt.StartSerial = Me.SerialNumberFromTextBox.Text
            rpt.EndSerial = Me.SerialNumberToTextBox.Text
            rpt.Run()
            ' Closing the preview also closes this criteria form.
            AddHandler prev.Closing, AddressOf CloseMe

            Me._previewOpen = True

            prev.arView.Document = rpt.Document

            prev.Text = "Birth Copies"
            prev.MdiParent = Me.Owner
            prev.Show()
        End If
    End Sub

    Private Function ValidateForm() As Boolean

        Dim StartDateError As Integer
        Dim EndDateError As Integer

        If Me.RecordDateFromDatePicker.Text <> "" AndAlso IsDate(RecordDateFromDatePicker.Text) Then
            StartDateError = 0
        Else
            StartDateError = 1
        End If

        If Me.RecordDateToDatePicker.Text <> "" AndAlso IsDate(RecordDateToDatePicker.Text) Then
            EndDateError = 0
        Else
            EndDateError = 1
        End If

        ' Integer flags and Boolean tests are combined with bitwise And, and True becomes -1. The
        ' result is nonzero only when both dates are blank or invalid and all four text boxes are
        ' blank; for example, 1 And 1 And -1 gives 1, so the function returns False.
        If StartDateError And EndDateError And (DocumentNumberFromTextBox.Text.Trim = "") And (DocumentNumberToTextBox.Text.Trim = "") And (SerialNumberFromTextBox.Text.Trim = "") And (SerialNumberToTextBox.Text.Trim = "") Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub RecordDateFromTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.RecordDateFromDatePicker.Text = AutoFormatDate(Me.RecordDateFromDatePicker.Text)

    End Sub

    Private Sub RecordDateToTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.RecordDateToDatePicker.Text = AutoFormatDate(Me.RecordDateToDatePicker.Text)

    End Sub

    Private Sub CloseMe()
        Me.Close()
    End Sub

End Class
End Namespace
