' Shows the recorder term history in a list view and lets the user add, edit and delete terms.
' Each load reads every term through a new data context. Each accepted dialog or submitted delete
' ends with a reload, which also turns Edit and Delete off until a row is selected again. Edit and
' delete act on the first selected row, through the RecorderTermHistory kept in its Tag.
Namespace BrateNo
Public Class PastRecordersOptionControl

    Public Sub LoadOptions()
        Me.LoadRecorders()
    End Sub

    ''' <summary>
    ''' Lists every recorder's term, earliest first; each row's Tag is its RecorderTermHistory. A term
    ''' still running shows no end date.
    ''' </summary>
    Private Sub LoadRecorders()
        Me.PastRecordersListView.Items.Clear()
        Using db As New ServerDataDC()
            ' ToList runs the query while the context is still open; the tagged entities outlive
            ' it.
            For Each rec As RecorderTermHistory In db.RecorderTermHistories.OrderBy(Function(rth) rth.TermStart).ToList()
                Dim item As New ListViewItem(rec.Name)
                item.SubItems.Add(rec.TermStart.ToShortDateString)
                item.SubItems.Add(If(rec.TermEnd.HasValue, rec.TermEnd.Value.ToShortDateString, ""))
                item.Tag = rec
                Me.PastRecordersListView.Items.Add(item)
            Next
        End Using
        ' After a reload no row is selected, so both buttons start disabled.
        Me.DeleteButton.Enabled = False
        Me.EditButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as the Edit button.
    ''' </summary>
    Private Sub PastRecordersListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PastRecordersListView.DoubleClick
        Me.EditRecorder()
    End Sub

    Private Sub PastRecordersListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastRecordersListView.SelectedIndexChanged
        If Me.PastRecordersListView.SelectedItems.Count > 0 Then
            Me.DeleteButton.Enabled = True
            Me.EditButton.Enabled = True
        Else
            Me.DeleteButton.Enabled = False
            Me.EditButton.Enabled = False
        End If
    End Sub

    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim frm As New PastRecorderAddForm()

        ' Only an OK result reloads; a cancelled dialog leaves the list as it was.
        If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            Me.LoadRecorders()
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If (Me.PastRecordersListView.SelectedItems.Count > 0) Then
            Using db As New ServerDataDC()

                '-- Delete the entry.
                Dim recEntry As RecorderTermHistory = DirectCast(Me.PastRecordersListView.SelectedItems(0).Tag, RecorderTermHistory)
                ' The row is fetched again by its id in this context, because the tagged entity
                ' was loaded by a context that has since been disposed.
                Dim delRec As RecorderTermHistory = db.RecorderTermHistories.Where(Function(rth) rth.RecorderTermHistoryId = recEntry.RecorderTermHistoryId).FirstOrDefault()
                ' If the row is already gone, nothing is deleted, but the submit and the reload
                ' still run.
                If (delRec IsNot Nothing) Then
                    db.RecorderTermHistories.DeleteOnSubmit(delRec)
                End If

                db.SubmitChanges()

                '-- Reload the records.
                Me.LoadRecorders()
            End Using
        End If
    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click
        Me.EditRecorder()
    End Sub

    Private Sub EditRecorder()
        If (Me.PastRecordersListView.SelectedItems.Count > 0) Then
            Dim frm As New PastRecorderAddForm()
            ' The form gets the selected row's tagged entity; on OK, the list is reloaded from the
            ' database.
            frm.EditingRecorderEntry = DirectCast(Me.PastRecordersListView.SelectedItems(0).Tag, RecorderTermHistory)

            If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                Me.LoadRecorders()
            End If
        End If
    End Sub
End Class
End Namespace
