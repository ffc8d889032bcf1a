' Moves a document-number range within one department into a chosen workflow task queue. On load,
' the task and department combo boxes are filled from ServerDataDC. The Process button then runs
' in this order: it checks the input and queries the matching documents and their open workflow
' events. It drops checked-out documents and asks the user to confirm. It closes the open events,
' inserts two event log rows per document and submits them together. Last, it starts the automated
' task for each document. Cancel closes without changing anything.
Namespace BrateNo
Public Class AssignToBatchForm

#Region " Cancel Button Click "

    '''******************************************************************************
    ''' <summary>
    ''' The user wants to close the form without assigning any documents.
    ''' </summary>
    ''' <param name="sender">The object which raised this event.</param>
    ''' <param name="e">Arguments specific to this event.</param>
    ''' <remarks>    
    ''' </remarks>
    '''******************************************************************************
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click

        Me.Close()

    End Sub

#End Region


#Region " Form Load "

    Private Sub AssignToBatchForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call LoadWorkflowTasks()
        Call LoadDepartments()
    End Sub

    Private Sub LoadWorkflowTasks()
        Dim dc As New ServerDataDC

        ' Only tasks with Type 1 and a ReportSort other than 1 are offered, in ReportSort order;
        ' TaskId becomes SelectedValue, which is later written as WorkflowTaskID.
        Dim taskList = (From wt In dc.WorkflowTasks
                        Where wt.Type = 1 And wt.ReportSort <> 1
                        Order By wt.ReportSort
                        Select wt).ToList

        ' ValueMember and DisplayMember are set before DataSource, so the binding uses them when
        ' the list is attached.
        WorkflowTaskComboBox.ValueMember = "TaskId"
        WorkflowTaskComboBox.DisplayMember = "TaskName"
        WorkflowTaskComboBox.DataSource = taskList

    End Sub

    Private Sub LoadDepartments()
        Dim dc As New ServerDataDC

        ' Only active departments are listed, sorted by name, with DeptID as the value used to
        ' filter documents.
        Dim deptQuery = From d In dc.Departments Where d.Active = True Order By d.DeptName Select d

        Dim deptListByName As List(Of Department) = deptQuery.ToList

        ' Load department list
        DepartmentComboBox.ValueMember = "DeptID"
        DepartmentComboBox.DisplayMember = "DeptName"
        DepartmentComboBox.DataSource = deptListByName

        ' Set default selection
        DepartmentComboBox.Text = CurrentUser.CurrentDept
    End Sub

#End Region


#Region " Process Button Click "

    ''' <summary>
    ''' The user wants to place the documents in the given range in the selected workflow queue.
    ''' </summary>
    ''' <param name="sender">The object which raised this event.</param>
    ''' <param name="e">Arguments specific to this event.</param>
    ''' <remarks></remarks>
    Private Sub ProcessButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProcessButton.Click

        ' Only the From number is required; an empty To number means a single-document lookup.
        If ValidateForm() Then

#Region " Declarations "

            Dim dcDocProData As New ServerDataDC

            Dim documentList As List(Of Document)
            Dim documents As List(Of Document)
            Dim removedDocList As List(Of EventLog)
            Dim totalCheckedout As String = String.Empty
            Dim confirmationMessage As String

#End Region

            Try
                ' Get cursor ready
                Me.Cursor = Cursors.WaitCursor

#Region " Get Document List "

                ' Return list of Documents based on document number range
                If NumberToTextBox.Text.Trim = "" Then
                    ' Numbers are left-padded with zeros to 20 characters to match
                    ' DocNumberPadded, so "123" becomes seventeen zeros followed by 123.
                    documents = (From docs In dcDocProData.Documents
                                 Where docs.DocNumberPadded = NumberFromTextBox.Text.PadLeft(20, "0"c) And
                                 docs.DepartmentID = CInt(Me.DepartmentComboBox.SelectedValue)
                                 Select docs).ToList

                    ' An event counts as open when it has a non-zero WorkflowTaskID and no
                    ' EventDateTime; these are the queue entries that will be closed.
                    removedDocList = (From el In dcDocProData.EventLogs
                       Join docs In dcDocProData.Documents
                       On el.ItemID Equals docs.DocID
                       Where el.WorkflowTaskID <> 0 And
                               el.EventDateTime Is Nothing And
                               docs.DocNumberPadded = NumberFromTextBox.Text.PadLeft(20, "0"c) And
                               docs.DepartmentID = CInt(Me.DepartmentComboBox.SelectedValue)
                               Select el).ToList
                Else
                    ' Because both sides have equal length, string comparison follows numeric
                    ' order: padded 99 sorts before padded 100, so the range 99 to 100 includes
                    ' both.
                    documents = (From docs In dcDocProData.Documents
                                 Where docs.DocNumberPadded >= NumberFromTextBox.Text.PadLeft(20, "0"c) And
                                 docs.DocNumberPadded <= NumberToTextBox.Text.PadLeft(20, "0"c) And
                                 docs.DepartmentID = CInt(Me.DepartmentComboBox.SelectedValue)
                                 Select docs).ToList

                    ' Uses the same open-event test as the single-number case, applied across the
                    ' whole range.
                    removedDocList = (From el In dcDocProData.EventLogs
                        Join docs In dcDocProData.Documents
                        On el.ItemID Equals docs.DocID
                        Where el.WorkflowTaskID <> 0 And
                               el.EventDateTime Is Nothing And
                               docs.DocNumberPadded >= NumberFromTextBox.Text.PadLeft(20, "0"c) And
                               docs.DocNumberPadded <= NumberToTextBox.Text.PadLeft(20, "0"c) And
                               docs.DepartmentID = CInt(Me.DepartmentComboBox.SelectedValue)
                               Select el).ToList
                End If


                ' Return list of documents that are currently checked out (a checkout not yet checked in)
                documentList = (From d In documents
                                Where (From dc In dcDocProData.DocumentCheckouts
                                       Where dc.DocID = d.DocID And Not If(dc.CheckedIn, False)).Any).ToList

#End Region

                ' Warn user of those documents that will not be moved because they are checked out
                If documentList.Count > 0 Then
                    ' totalCheckedout stays empty when nothing is checked out, so it adds nothing
                    ' to the confirmation text.
                    totalCheckedout = Environment.NewLine & Environment.NewLine &
                        "The following documents are currently checked out and cannot be moved:"
                    For Each doc In documentList
                        totalCheckedout = totalCheckedout & Environment.NewLine & doc.DocNumber

                        ' documentList is drawn from documents, so First always finds a match;
                        ' removing the document keeps it out of the new events and the automated
                        ' tasks.
                        documents.Remove((From d In documents Where d.DocID = doc.DocID).First)

                        If removedDocList.Count > 0 Then
                            ' Only the first open event for the document is removed. If it has
                            ' none, FirstOrDefault gives Nothing and the list is left as it was.
                            removedDocList.Remove((From ewf In removedDocList Where ewf.ItemID = doc.DocID).FirstOrDefault)
                        End If
                    Next
                End If

                ' For example, 3 documents with 2 open events gives "add 3 documents to the X
                ' queue?" followed by "2 documents will be removed…". The second sentence always
                ' says "documents", even for one event.
                confirmationMessage = "Would you like to add " & documents.Count & " document" &
                    If(documents.Count = 1, "", "s") & " to the " & WorkflowTaskComboBox.Text & " queue?" &
                    If(removedDocList.Count = 0, "", Environment.NewLine & Environment.NewLine &
                                                     removedDocList.Count & " documents will be removed from current workflow and placed in the " &
                                                     WorkflowTaskComboBox.Text & " queue.") &
                    totalCheckedout

                ' This also happens when every match was checked out. A range search gets
                ' "numbers." and a single number gets "number.".
                If documents.Count = 0 Then
                    MessageBox.Show("There are no documents that match the given document number" & If(NumberToTextBox.Text.Trim <> "", "s.", "."), "No Matches.",
                                    MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                ElseIf MessageBox.Show(confirmationMessage, "Proceed?",
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                    ' Each open event is closed by stamping it with the system user, the time and
                    ' the workstation. Its WorkflowTaskID is set to 0, which means it no longer
                    ' meets the open-event test.
                    For Each ewf As EventLog In removedDocList

                        'get user that batch process was run under
                        Dim userID As Integer = (From u In dcDocProData.Users
                                                 Where u.SystemUser = True
                                                Select uid = u.UserID).First

                        ewf.UserID = userID
                        ewf.EventDateTime = Now
                        ewf.Details = "Removed from workflow queue by batch workflow assignment."

                        ewf.Workstation = GetMachineName()

                        ewf.WorkflowTaskID = 0

                    Next

                    'we need to add the new taskID to the workflow so we can run the automated tasks with the batch run
                    For Each doc In documents
                        'add a second ewf tied to assigned workflow/task
                        Dim newEventLog As New EventLog

                        ' Each document gets two rows. The first is a closed history entry, with
                        ' WorkflowTaskID 0 and a time set. The second is an open entry under the
                        ' chosen task.
                        newEventLog.Title = "Batch Workflow Assignment"
                        newEventLog.UserID = CurrentUser.UserID
                        newEventLog.EventDateTime = Now
                        newEventLog.Details = "Document placed in " & WorkflowTaskComboBox.Text & " queue via batch process."
                        newEventLog.ItemType = BrateNo.Common.Enums.EventItemTypes.Document
                        newEventLog.ItemID = doc.DocID
                        newEventLog.Workstation = GetMachineName()
                        newEventLog.WorkflowTaskID = 0
                        newEventLog.EntryDateTime = Now

                        dcDocProData.EventLogs.InsertOnSubmit(newEventLog)

                        Dim nextTaskEvent As New EventLog

                        ' This row has no EventDateTime and uses UserID 0. That gives it the same
                        ' shape as the open events this form searches for, so it becomes the
                        ' document's pending queue entry.
                        nextTaskEvent.Title = WorkflowTaskComboBox.Text
                        nextTaskEvent.UserID = 0
                        nextTaskEvent.ItemType = BrateNo.Common.Enums.EventItemTypes.Document
                        nextTaskEvent.ItemID = doc.DocID
                        nextTaskEvent.WorkflowTaskID = WorkflowTaskComboBox.SelectedValue
                        nextTaskEvent.EntryDateTime = Now

                        dcDocProData.EventLogs.InsertOnSubmit(nextTaskEvent)
                    Next

                    ' One SubmitChanges stores the closed events and all new rows together, before
                    ' any automated task runs.
                    dcDocProData.SubmitChanges()

#Region " Process Automated Tasks "

                    ' The flag is cleared before the loop, so a value left over from an earlier
                    ' run does not carry into this batch.
                    BatchErrorReported.ErrorReported = False

                    ' Loop through all selected documents and process the task on each one
                    For Each currentDoc As Document In documents

#Region " Execute automated task "
                        Dim docID As Integer = currentDoc.DocID

                        ' The key comes from the same selected task for every document, so it is
                        ' the same on each pass.
                        Dim taskKey As EnumsAndStructs.WorkflowTaskKeys = GetWorkflowTaskKey(WorkflowTaskComboBox.SelectedValue)

                        ' Each document's automated task runs one after another on the UI thread,
                        ' with Nothing as the third argument.
                        BeginAutomatedTask(docID, taskKey, Nothing)

#End Region

                    Next

#End Region

                    MessageBox.Show("The documents have been successfully added to workflow.", "Done", MessageBoxButtons.OK,
                                    MessageBoxIcon.Asterisk)

                    ' The form closes only after a confirmed run. Answering No leaves it open with
                    ' the inputs unchanged.
                    Me.Close()

                End If
            Finally
                ' Reset the cursor
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region


#Region " Validate Form "

    Private Function ValidateForm() As Boolean

        ' Text made only of spaces counts as empty; the number is not checked to be numeric, only
        ' padded.
        If NumberFromTextBox.Text.Trim = "" Then
            MessageBox.Show("You must enter a document number.", "Missing Field",
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
            NumberFromTextBox.Focus()
            Return False
        End If

        Return True

    End Function

#End Region


End Class
End Namespace
