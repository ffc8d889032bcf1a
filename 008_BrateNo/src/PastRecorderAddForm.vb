Namespace BrateNo
''' <summary>
''' Adds a recorder's term to the past recorders list, or edits the one handed in as
''' EditingRecorderEntry. OK saves and closes with DialogResult.OK; a term with no end date is one
''' still running.
''' </summary>
Public Class PastRecorderAddForm

    ''' <summary>
    ''' The entry to edit; Nothing adds a new one.
    ''' </summary>
    Public Property EditingRecorderEntry As RecorderTermHistory

    Private Sub PastRecorderAddForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If EditingRecorderEntry IsNot Nothing Then
            Me.Text = "Edit Past Recorder"
            Me.NameTextBox.Text = EditingRecorderEntry.Name
            Me.TermStartPicker.Value = EditingRecorderEntry.TermStart
            Me.TermEndPicker.Checked = EditingRecorderEntry.TermEnd.HasValue
            If EditingRecorderEntry.TermEnd.HasValue Then Me.TermEndPicker.Value = EditingRecorderEntry.TermEnd.Value
        Else
            Me.TermEndPicker.Checked = False
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If Me.NameTextBox.Text.Trim = "" Then
            MessageBox.Show("Please enter the recorder's name.", "Past Recorders", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.NameTextBox.Focus()
            Exit Sub
        End If
        Dim termEnd As Date? = If(Me.TermEndPicker.Checked, Me.TermEndPicker.Value.Date, CType(Nothing, Date?))
        If termEnd.HasValue AndAlso termEnd.Value < Me.TermStartPicker.Value.Date Then
            MessageBox.Show("The term cannot end before it starts.", "Past Recorders", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Using db As New ServerDataDC()
            Dim rec As RecorderTermHistory
            If EditingRecorderEntry Is Nothing Then
                rec = New RecorderTermHistory()
                db.RecorderTermHistories.InsertOnSubmit(rec)
            Else
                ' The entry came from another data context, so it is fetched again through this one.
                rec = db.RecorderTermHistories.Where(Function(rth) rth.RecorderTermHistoryId = EditingRecorderEntry.RecorderTermHistoryId).First()
            End If
            rec.Name = Me.NameTextBox.Text.Trim
            rec.TermStart = Me.TermStartPicker.Value.Date
            rec.TermEnd = termEnd
            db.SubmitChanges()
        End Using

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelFormButton.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
End Namespace
