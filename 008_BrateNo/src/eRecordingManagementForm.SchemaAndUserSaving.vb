' Saves and deletes workflow schemas, and saves a user's queue and stamp assignments, each through
' a button handler that opens a ServerDataDC, stages changes and submits them. The current choices
' come from the check states in the list views. The record being edited travels in a button's Tag:
' SchemaSaveButton.Tag holds the open schema (Nothing for a new one), and UserSaveButton.Tag holds
' the open user. Link rows are synchronized by diffing: rows matched by checked items are kept,
' missing ones are inserted, and leftovers are deleted. The _checkingTask flag links the
' task-check handler with the default-view combo handler, so rebuilding the combo does not
' overwrite the remembered default.
Imports BrateNo.Common

Namespace BrateNo
Partial Public Class eRecordingManagementForm
    Inherits BratenoFormTemplate

    Private Sub SchemaSaveButton_Click(sender As Object, e As EventArgs) Handles SchemaSaveButton.Click

        If Not ValidateSchema() Then
            MessageBox.Show("Please enter name and select at least one queue before saving schema.", "Invalid Fields")
            Return
        End If

        ' A Nothing Tag means no schema is open, so a new one is created; otherwise the open
        ' schema is reloaded by its SchemaID in a fresh context and updated.
        Dim schema = CType(SchemaSaveButton.Tag, WorkflowSchema)
        If schema Is Nothing Then
            Using scope As New ServerDataDC
                Dim selectedIDs As List(Of Integer)

                Dim newSchema As New WorkflowSchema
                newSchema.SchemaName = SchemaNameTextBox.Text

                scope.WorkflowSchemas.InsertOnSubmit(newSchema)
                ' The schema is submitted on its own first so that it has its SchemaID before task
                ' links and instruments are pointed at it.
                scope.SubmitChanges()

                For Each newTask As ListViewItem In SchemaTasksListView.Items
                    If newTask.Checked Then
                        Dim task As New WorkflowSchemaTask
                        task.TaskID = CType(newTask.Tag, WorkflowTask).TaskID
                        task.SchemaID = newSchema.SchemaID
                        scope.WorkflowSchemaTasks.InsertOnSubmit(task)
                    End If
                Next
                schema = newSchema

                selectedIDs = New List(Of Integer)

                ' Each checked instrument's Tag object is also updated, so the list view's copies
                ' match the database without reloading them.
                For Each item As ListViewItem In SchemaInstrumentsListView.Items
                    If item.Checked Then
                        Dim instrument = CType(item.Tag, Instrument)
                        selectedIDs.Add(instrument.InstrumentID)
                        CType(item.Tag, Instrument).eRecordingSchemaID = schema.SchemaID
                    End If
                Next

                ' The instruments are read again in this context by ID because SubmitChanges
                ' writes only entities that this context tracks.
                Dim instrumentTobeUpdated = (From i In scope.Instruments
                                               Where selectedIDs.Contains(i.InstrumentID)).ToList

                For Each newInstrument In instrumentTobeUpdated
                    newInstrument.eRecordingSchemaID = schema.SchemaID
                Next

                ' Writes the task links and the instrument updates together; the schema row itself
                ' was committed above.
                scope.SubmitChanges()
            End Using
        Else
            Dim selectedSchemaID As Integer = schema.SchemaID

            Using scope As New ServerDataDC
                ' First throws if no schema with this ID exists any more.
                Dim updated As WorkflowSchema = (From ws In scope.WorkflowSchemas
                            Where ws.SchemaID = selectedSchemaID).First
                updated.SchemaName = SchemaNameTextBox.Text
                scope.SubmitChanges()

                Dim tasks = (From wst In scope.WorkflowSchemaTasks
                             Where wst.SchemaID = updated.SchemaID).ToList

                For Each newTask As ListViewItem In SchemaTasksListView.Items
                    If newTask.Checked Then

                        Dim task As WorkflowTask = CType(newTask.Tag, WorkflowTask)
                        ' A checked task that already has a link keeps it and is struck from the
                        ' list; one without a link gets a new link. For example, with links 3 and
                        ' 5 and tasks 5 and 7 checked, 7 is inserted, 5 is kept, and 3 is left to
                        ' be deleted below.
                        If Not tasks.Where(Function(t) t.TaskID = task.TaskID).Any Then
                            Dim newTaskTmp As New WorkflowSchemaTask
                            newTaskTmp.TaskID = task.TaskID
                            newTaskTmp.SchemaID = updated.SchemaID
                            scope.WorkflowSchemaTasks.InsertOnSubmit(newTaskTmp)
                        Else
                            tasks.Remove(tasks.Where(Function(t) t.TaskID = task.TaskID).First)
                        End If
                    End If
                Next

                ' Whatever remains in the list belongs to tasks that are now unchecked.
                For Each removedTask In tasks
                    scope.WorkflowSchemaTasks.DeleteOnSubmit(removedTask)
                Next

                schema = updated
                Dim selectedIDs As New List(Of Integer)
                Dim removedIDs As New List(Of Integer)

                For Each item As ListViewItem In SchemaInstrumentsListView.Items
                    Dim instrument = CType(item.Tag, Instrument)
                    ' Only changes are collected: a checked instrument already on this schema is
                    ' skipped, and one on no schema or on another schema is moved here.
                    If item.Checked AndAlso (instrument.eRecordingSchemaID Is Nothing OrElse instrument.eRecordingSchemaID <> schema.SchemaID) Then
                        selectedIDs.Add(instrument.InstrumentID)
                        CType(item.Tag, Instrument).eRecordingSchemaID = schema.SchemaID
                    ElseIf Not item.Checked AndAlso instrument.eRecordingSchemaID = schema.SchemaID Then
                        removedIDs.Add(instrument.InstrumentID)
                        CType(item.Tag, Instrument).eRecordingSchemaID = Nothing
                    End If
                Next

                Dim instrumentTobeUpdated = (From i In scope.Instruments
                                               Where selectedIDs.Contains(i.InstrumentID)).ToList

                For Each newInstrument In instrumentTobeUpdated
                    newInstrument.eRecordingSchemaID = schema.SchemaID
                Next

                Dim removedInstrument = (From i In scope.Instruments
                                               Where removedIDs.Contains(i.InstrumentID)).ToList

                For Each newInstrument In removedInstrument
                    newInstrument.eRecordingSchemaID = Nothing
                Next

                ' One submit applies the task link inserts and deletes and both instrument lists;
                ' the rename was submitted earlier.
                scope.SubmitChanges()
            End Using

        End If

        ' In both branches the schema passed on carries a real SchemaID, so saving again takes the
        ' update path.
        LoadSchemas(True, SchemaNameTextBox.Text)
        OpenSchema(FormState.Edit, schema)

        StatusLabel.Text = "Schema Saved."
    End Sub

    Private Sub SchemaDeleteButton_Click(sender As Object, e As EventArgs) Handles SchemaDeleteButton.Click

        ' Expects SchemaSaveButton.Tag to hold the open schema, as the save handler leaves it.
        Dim selectedSchemaID As Integer = CType(SchemaSaveButton.Tag, WorkflowSchema).SchemaID

        Using scope As New ServerDataDC
            Dim schema As WorkflowSchema = (From ws In scope.WorkflowSchemas
                    Where ws.SchemaID = selectedSchemaID).First
            ' The schema, its task links and the instruments' references to it are all staged here
            ' and committed by the single SubmitChanges below.
            scope.WorkflowSchemas.DeleteOnSubmit(schema)

            Dim tasks = (From wst In scope.WorkflowSchemaTasks
                         Where wst.SchemaID = selectedSchemaID).ToList

            For Each removedTask In tasks
                scope.WorkflowSchemaTasks.DeleteOnSubmit(removedTask)
            Next

            Dim instruments = (From i In scope.Instruments
                                       Where i.eRecordingSchemaID = selectedSchemaID).ToList

            For Each instrument In instruments
                instrument.eRecordingSchemaID = Nothing
            Next

            ' The list view's Instrument objects are cleared the same way, so the open form no
            ' longer shows them on the deleted schema.
            For Each item As ListViewItem In SchemaInstrumentsListView.Items

                If CType(item.Tag, Instrument).eRecordingSchemaID = selectedSchemaID Then
                    CType(item.Tag, Instrument).eRecordingSchemaID = Nothing
                End If

            Next


            scope.SubmitChanges()
        End Using


        LoadSchemas(True, "Schemas")
        ' The form then opens in Add state with no schema.
        OpenSchema(FormState.Add, Nothing)

        StatusLabel.Text = "Schema Deleted."

    End Sub

    Private Sub UserTasksListView_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles UserTasksListView.ItemChecked

        ' Rebinding the combo below raises SelectedValueChanged; this flag stops that handler from
        ' overwriting the remembered default in the Tag.
        _checkingTask = True

        Dim userTasks As New List(Of WorkflowTask)

        For Each task As ListViewItem In UserTasksListView.Items
            If task IsNot Nothing AndAlso task.Checked Then
                userTasks.Add(CType(task.Tag, WorkflowTask))
            End If
        Next
        UserDefaultViewComboBox.DataSource = userTasks
        ' Restores the default the user last picked, which is kept in the Tag, or -1 when none was
        ' picked. For example, a Tag of 4 with task 4 still checked reselects task 4 after the
        ' rebind.
        UserDefaultViewComboBox.SelectedValue = If(UserDefaultViewComboBox.Tag Is Nothing, -1, UserDefaultViewComboBox.Tag)

        _checkingTask = False
    End Sub

    Private Sub UserSaveButton_Click(sender As Object, e As EventArgs) Handles UserSaveButton.Click

        ' The Tag holds the user being edited, as OpenUser left it.
        Dim user = CType(UserSaveButton.Tag, User)

        Using dc As New ServerDataDC
            ' The user's queues: the checked ones are kept or added, with the one the default view
            ' shows as the default; those left unchecked are removed.
            Dim queues As List(Of UserWorkflowTask) = (From uwt In dc.UserWorkflowTasks
                                                       Join wt In dc.WorkflowTasks On uwt.TaskID Equals wt.TaskID
                                                       Where uwt.UserID = user.UserID And wt.Type = 2 Select uwt).ToList
            For Each li As ListViewItem In UserTasksListView.Items
                If li.Checked Then
                    Dim taskId As Integer = CType(li.Tag, WorkflowTask).TaskID
                    Dim queue = queues.FirstOrDefault(Function(q) q.TaskID = taskId)
                    If queue Is Nothing Then
                        queue = New UserWorkflowTask With {.UserID = user.UserID, .TaskID = taskId}
                        dc.UserWorkflowTasks.InsertOnSubmit(queue)
                    Else
                        queues.Remove(queue)
                    End If
                    ' This is set on existing links too, so choosing a different default clears
                    ' the flag on the old one.
                    queue.DefaultView = taskId.Equals(UserDefaultViewComboBox.SelectedValue)
                End If
            Next
            ' Only links to tasks whose Type is 2 were loaded, so links to tasks of any other Type
            ' are never deleted here.
            For Each queue In queues
                dc.UserWorkflowTasks.DeleteOnSubmit(queue)
            Next

            ' The user's stamps, by file name, the same way.
            Dim stamps As List(Of UserStamp) = (From us In dc.UserStamps Where us.UserID = user.UserID).ToList
            For Each li As ListViewItem In UserStampsListView.Items
                If li.Checked Then
                    ' Stamps are matched by exact file name against the item text.
                    Dim stamp = stamps.FirstOrDefault(Function(s) s.Filename = li.Text)
                    If stamp Is Nothing Then
                        dc.UserStamps.InsertOnSubmit(New UserStamp With {.UserID = user.UserID, .Filename = li.Text})
                    Else
                        stamps.Remove(stamp)
                    End If
                End If
            Next
            For Each stamp In stamps
                dc.UserStamps.DeleteOnSubmit(stamp)
            Next

            ' Queue and stamp changes are committed together in one submit.
            dc.SubmitChanges()
        End Using

        OpenUser(FormState.Edit, user)
        StatusLabel.Text = "User Saved."
    End Sub

    Private Sub UserDefaultViewComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles UserDefaultViewComboBox.SelectedValueChanged

        ' A value of zero or less is ignored, so the -1 placeholder set during a rebind never
        ' becomes the remembered default.
        If Not _checkingTask And UserDefaultViewComboBox.SelectedValue > 0 Then
            UserDefaultViewComboBox.Tag = UserDefaultViewComboBox.SelectedValue
        End If

    End Sub

End Class
End Namespace
