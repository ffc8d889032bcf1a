' Drives the action-item editor and the schema instrument checklist on the management form. Saving
' validates the fields and rejects a sort value already taken, then inserts or updates through a
' short-lived ServerDataDC, reloads the list and reopens the item in edit mode. Deleting removes
' the item and returns the editor to add mode. The save button's Tag carries the state both
' handlers share: Nothing means a new item, otherwise it is the item being edited. Gray instrument
' rows mark instruments held by another schema, and checking one asks before claiming it.
Imports System.Linq
Imports DevExpress.Data.Filtering
Imports System.Windows.Forms
Imports System.Resources
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls

Namespace BrateNo
Partial Public Class eRecordingManagementForm
    Inherits BratenoFormTemplate

    Private Enum FormState
        Add
        Edit
        Disabled
    End Enum
    ''' <summary>
    ''' Pairs a display string with an integer value; note the constructor takes the display text
    ''' first.
    ''' </summary>
    Private Class ActionItemType
        Property Value As Integer
        Property Display As String

        Public Sub New(newDisplay As String, newValue As Integer)
            Value = newValue
            Display = newDisplay
        End Sub
    End Class


    Public Delegate Sub TasksReorderedEventHandler()

    Private Sub ActionItemSaveButton_Click(sender As System.Object, e As System.EventArgs) Handles ActionItemSaveButton.Click
        If ValidateActionItem() = False Then
            MessageBox.Show("Please enter name, sort value, and type before saving action item.", "Invalid Fields")
            Return
        End If

        ' The Tag item is handed to IsSortUsed along with the typed sort number before anything is
        ' written.
        Dim ai As ActionItem = ActionItemSaveButton.Tag
        If IsSortUsed(ai, CInt(ActionItemSortTextBox.Text)) = True Then
            MessageBox.Show("Another action item is already assigned to sort order: " & ActionItemSortTextBox.Text & ".", "Sort in Use")
            ActionItemSortTextBox.Focus()
            Return
        End If
        Using dc As New ServerDataDC
            If ai Is Nothing Then
                Dim newAI As New ActionItem
                newAI.Sort = CInt(ActionItemSortTextBox.Text)
                newAI.Title = ActionItemNameTextBox.Text
                newAI.Type = ActionItemTypeComboBox.SelectedValue
                ' New items always start active; editing leaves Active as stored.
                newAI.Active = True
                dc.ActionItems.InsertOnSubmit(newAI)
                ai = newAI
            Else
                ' The Tag object is not attached to this context, so the row is fetched again
                ' inside dc for SubmitChanges to pick up the edits; First throws if no row has
                ' that ID.
                ai = (From ca In dc.ActionItems
                     Where ca.ID = ai.ID).First()
                ai.Sort = CInt(ActionItemSortTextBox.Text)
                ai.Title = ActionItemNameTextBox.Text
                ai.Type = ActionItemTypeComboBox.SelectedValue
            End If
            dc.SubmitChanges()
        End Using
        ' The list is reloaded only after the changes are submitted, so it shows the saved values.
        LoadActionItems(True, ActionItemNameTextBox.Text)
        OpenActionItems(FormState.Edit, ai)
        StatusLabel.Text = "Action Item Saved."
    End Sub

    Private Sub ActionItemDeleteButton_Click(sender As System.Object, e As System.EventArgs) Handles ActionItemDeleteButton.Click
        ' Only the ID is taken from the Tag. DeleteOnSubmit needs an entity attached to dc, so the
        ' row is looked up again in the new context.
        Dim aiID As Integer = (CType(ActionItemSaveButton.Tag, ActionItem)).ID

        Using dc As New ServerDataDC
            Dim ai As ActionItem = (From d In dc.ActionItems
                                   Where d.ID = aiID).First
            dc.ActionItems.DeleteOnSubmit(ai)
            dc.SubmitChanges()
        End Using
        LoadActionItems(True, "Action Items")
        OpenActionItems(FormState.Add, Nothing)
        StatusLabel.Text = "Action Item Deleted."
    End Sub

    ''' <summary>
    ''' Fields are checked in on-screen order; the first blank one gets focus. A combo value of -1
    ''' counts as no type chosen.
    ''' </summary>
    Private Function ValidateActionItem() As Boolean
        If ActionItemNameTextBox.Text.Trim() = "" Then
            ActionItemNameTextBox.Focus()
            Return False
        ElseIf ActionItemSortTextBox.Text.Trim() = "" Then
            ActionItemSortTextBox.Focus()
            Return False
        ElseIf ActionItemTypeComboBox.SelectedValue = -1 Then
            ActionItemTypeComboBox.Focus()
            Return False
        End If

        Return True
    End Function

    Private Sub TaskStepsListView_ItemChecked(sender As Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles TaskStepsListView.ItemChecked
        ' The sort box is locked only while the receipt step is checked and its sort text is
        ' exactly "99". Any other combination re-enables it.
        If e.Item.Text = "Create eRecording Receipt" Then
            If e.Item.Checked And TaskSortTextBox.Text = "99" Then
                TaskSortTextBox.Enabled = False
            Else
                TaskSortTextBox.Enabled = True
            End If
        End If
    End Sub

    Private Sub SchemaTabControl_SelectedPageChanged(sender As System.Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles SchemaTabControl.SelectedPageChanged
        'Instruments
        Dim isSelected As Boolean = SchemaTabControl.SelectedTabPage Is SchemaInstrumentsTabPage

        ' Both links act only on the instruments list, so they are shown only while that tab is
        ' selected.
        SelectAllInstrumentsLinkButton.Visible = isSelected
        ClearInstumentsLinkButton.Visible = isSelected
    End Sub

    Private Sub SchemaInstrumentsListView_ItemCheck(sender As System.Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles SchemaInstrumentsListView.ItemCheck
        ' With Checked as 1 and Unchecked as 0, this returns when a checked item is being
        ' unchecked. Only moves toward checked go on to the reassignment prompt.
        If e.CurrentValue And Not e.NewValue Then Return
        Dim pInst As Instrument = CType(SchemaInstrumentsListView.Items(e.Index).Tag, Instrument)


        ' NewValue > 0 covers Checked and Indeterminate. Yes turns the row black so it no longer
        ' reads as taken. No, the default button, forces the check back to Unchecked.
        If e.NewValue > 0 And SchemaInstrumentsListView.Items(e.Index).ForeColor = Color.Gray Then
            If MessageBox.Show("This instrument is assigned to another schema.  Would you like to re-assign it to this one?",
                               "Override Selection",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                SchemaInstrumentsListView.Items(e.Index).ForeColor = Color.Black
            Else
                e.NewValue = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub SelectAllInstrumentsLinkButton_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SelectAllInstrumentsLinkButton.LinkClicked
        For Each item As ListViewItem In SchemaInstrumentsListView.Items
            ' Gray rows are skipped, so select-all never claims instruments from other schemas.
            If item.ForeColor <> Color.Gray Then item.Checked = True
        Next
    End Sub

    Private Sub ClearInstumentsLinkButton_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ClearInstumentsLinkButton.LinkClicked
        For Each item As ListViewItem In SchemaInstrumentsListView.Items
            ' Every row is cleared, including gray ones and ones reassigned to black.
            item.Checked = False
        Next
    End Sub
End Class
End Namespace
