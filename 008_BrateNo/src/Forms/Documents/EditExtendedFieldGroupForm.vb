' A modal dialog that edits a custom field group: its name, its tab label, its fields, and which
' instruments it is associated with. The constructor takes a field-by-field snapshot of the
' caller's group and loads every instrument from InstrumentService. Instruments owned by another
' group are shown in gray, and the group's own Fields list is bound to the grid. Adding, editing
' and removing fields changes the caller's object directly, and Cancel restores it from the
' snapshot. OK writes the text boxes and checked instruments into the group and calls
' SaveCustomFieldGroup with True. If that call returns validation items, they are shown, and the
' group is saved again with False only if the user answers OK.
Imports System.ComponentModel

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Imports BrateNo.Classes.Core
Imports BrateNo.Forms.MiscellaneousDialogs

Imports BrateNo.Common
Imports BrateNo.Common.POCO

Namespace BrateNo.Forms.Documents
Public Class EditExtendedFieldGroupForm
    ''' <summary>
    ''' This is the caller's own object and is edited in place, so every change is visible to the
    ''' caller unless Cancel copies the snapshot back.
    ''' </summary>
    Private ReadOnly _fieldGroup As Common.POCO.CustomFieldGroup
    Private ReadOnly _originalFieldGroup As Common.POCO.CustomFieldGroup
    ''' <summary>
    ''' Holds the ids of instruments whose association points at a different, nonzero group. It is
    ''' filled once in _LoadInstruments and never changed afterwards.
    ''' </summary>
    Private ReadOnly _otherAssignedInstruments As List(Of Int32)
    Private ReadOnly _nonDocumentInstruments As List(Of AssociatedInstrument)

    ''' <summary>
    ''' Returns the name of every field in the group, including the field being edited.
    ''' EditExtendedFieldForm receives this list.
    ''' </summary>
    Private ReadOnly Property OtherFieldNames As List(Of String)
        Get
            Dim fieldNames As New List(Of String)
            For Each f As Common.POCO.CustomField In _fieldGroup.Fields
                fieldNames.Add(f.FieldName)
            Next
            Return fieldNames
        End Get
    End Property

    ''' <summary>
    ''' Fields without a sort order are skipped, so the list can be shorter than Fields.
    ''' </summary>
    Private ReadOnly Property OtherSortOrders As List(Of Int32)
        Get
            Dim sortOrders As New List(Of Int32)
            For Each f As Common.POCO.CustomField In _fieldGroup.Fields
                If f.SortOrder.HasValue Then
                    sortOrders.Add(f.SortOrder.Value)
                End If
            Next
            Return sortOrders
        End Get
    End Property

    Public Sub New(ByVal isNew As Boolean, ByVal fieldGroup As Common.POCO.CustomFieldGroup)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _fieldGroup = fieldGroup
        ' The snapshot must be a separate object, because _fieldGroup's fields are changed in
        ' place by the edit dialogs.
        _originalFieldGroup = New Common.POCO.CustomFieldGroup
        _otherAssignedInstruments = New List(Of Int32)

        _CopyFieldGroup(_fieldGroup, _originalFieldGroup)

        Dim svc As New Services.InstrumentService(SqlConnectionString)
        _nonDocumentInstruments = svc.GetCustomFieldGroupAssociatedInstrumentsList()

        If isNew Then
            Text = "Add Field Set"
        Else
            Text = "Edit Field Set"
        End If

        ' This relies on _fieldGroup already being assigned, because the graying and checking
        ' compare against its FieldGroupId.
        _LoadInstruments()
        _LoadFields()
    End Sub

    ''' <summary>
    ''' Makes new InstrumentLite and CustomField objects for the target, so the two groups never
    ''' share element objects. Later edits to one therefore cannot reach the other.
    ''' </summary>
    Private Sub _CopyFieldGroup(ByVal source As Common.POCO.CustomFieldGroup, ByVal target As Common.POCO.CustomFieldGroup)
        target.TabName = source.TabName
        target.GroupName = source.GroupName
        target.FieldGroupId = source.FieldGroupId

        ' The target's collections are cleared first, so the copy replaces their contents instead
        ' of appending to them.
        target.AssociatedInstruments.Clear()

        target.Fields.Clear()

        For Each instrument As InstrumentLite In source.AssociatedInstruments
            target.AssociatedInstruments.Add(New InstrumentLite With {.InstrumentId = instrument.InstrumentId, .InstrumentName = instrument.InstrumentName})
        Next

        For Each field As Common.POCO.CustomField In source.Fields
            Dim newField As New Common.POCO.CustomField
            newField.CustomFieldId = field.CustomFieldId
            newField.FieldGroupId = field.FieldGroupId
            newField.FieldName = field.FieldName
            newField.FieldType = field.FieldType
            newField.ListValues = field.ListValues
            newField.MaxLength = field.MaxLength
            newField.SortOrder = field.SortOrder
            target.Fields.Add(newField)
        Next
    End Sub

    ''' <summary>
    ''' Passes False as the last argument, the opposite of ButtonAddField_Click. The dialog edits
    ''' the given field object itself, and the caller only needs to refresh the grid on OK.
    ''' </summary>
    Private Function _EditField(ByVal selectedFieldGroup As Common.POCO.CustomField) As DialogResult
        Using editExtendedFieldForm As New EditExtendedFieldForm(selectedFieldGroup, OtherFieldNames, OtherSortOrders, False)
            Return editExtendedFieldForm.ShowDialog(Me)
        End Using
    End Function

    ''' <summary>
    ''' Searches the visible data rows in order by Equals and returns Int32.MinValue if the row is
    ''' missing or Nothing. For example, a field added to a group of three is found at handle 3.
    ''' </summary>
    Private Function _FindRowHandleByRowObject(ByVal row As Common.POCO.CustomField) As Int32
        If row IsNot Nothing Then
            For rowHandle As Int32 = 0 To GridViewFields.DataRowCount - 1
                If row.Equals(GridViewFields.GetRow(rowHandle)) Then
                    Return rowHandle
                End If
            Next
        End If
        Return Int32.MinValue
    End Function

    ''' <summary>
    ''' CalcHitInfo is used so that double-clicks on headers or empty grid space are ignored. Only a
    ''' click on a row or a row cell opens the editor.
    ''' </summary>
    Private Sub _HandleRowDoubleClick(ByVal gridView As DevExpress.XtraGrid.Views.Grid.GridView, ByVal cursorPosition As Point)
        Dim info As GridHitInfo = gridView.CalcHitInfo(cursorPosition)
        If info.InRow OrElse info.InRowCell Then
            Dim rowHandle As Int32 = info.RowHandle
            Dim row As Common.POCO.CustomField = TryCast(GridViewFields.GetRow(rowHandle), Common.POCO.CustomField)
            If row IsNot Nothing Then
                If _EditField(row) = System.Windows.Forms.DialogResult.OK Then
                    GridViewFields.RefreshData()
                End If
            End If
        End If
    End Sub

    Private Sub _LoadFields()
        TextBoxFieldSetName.Text = _fieldGroup.GroupName
        TextBoxTabLabel.Text = _fieldGroup.TabName
        ' The grid is bound to the same list that Add and Remove change, so RefreshData is enough
        ' to show those changes.
        Me.GridControlFields.DataSource = _fieldGroup.Fields
        GridViewFields.BestFitColumns()
    End Sub

    Private Sub _LoadInstruments()
        For Each instrument As AssociatedInstrument In _nonDocumentInstruments
            Dim instrumentItem As New ListViewItem
            instrumentItem.Text = instrument.InstrumentName
            instrumentItem.Tag = instrument.InstrumentID

            ' There are three cases. With FieldGroupId 5, an instrument associated with 7 is
            ' grayed and recorded, and one associated with 5 is checked. One with no association,
            ' or with association 0, stays plain and unchecked. A new group whose id is 0
            ' therefore starts with nothing checked.
            If instrument.AssociatedObjectId.HasValue AndAlso _
                instrument.AssociatedObjectId.Value <> _fieldGroup.FieldGroupId AndAlso _
                instrument.AssociatedObjectId <> 0 Then
                instrumentItem.ForeColor = Color.Gray
                _otherAssignedInstruments.Add(instrument.InstrumentID)
            ElseIf instrument.AssociatedObjectId.HasValue AndAlso _
                instrument.AssociatedObjectId.Value = _fieldGroup.FieldGroupId AndAlso _fieldGroup.FieldGroupId <> 0 Then
                instrumentItem.Checked = True
            End If

            ListViewInstruments.Items.Add(instrumentItem)
        Next
    End Sub

    Private Sub ButtonAddField_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddField.Click
        Dim newField As New Common.POCO.CustomField

        ' The new field is added to the group only when the dialog returns OK, so cancelling the
        ' dialog leaves Fields unchanged.
        Using dlg As New EditExtendedFieldForm(newField, OtherFieldNames, OtherSortOrders, True)
            Dim answer As DialogResult = dlg.ShowDialog(Me)
            If answer = System.Windows.Forms.DialogResult.OK Then
                _fieldGroup.Fields.Add(newField)
                GridViewFields.RefreshData()
                ' Moves focus to the newly added row, which is normally the last handle.
                Dim handle As Int32 = _FindRowHandleByRowObject(newField)
                GridViewFields.FocusedRowHandle = handle
            End If
        End Using
    End Sub

    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        ' Undoes every change since the form opened, including field edits already written into
        ' the caller's objects. It does this by replacing their contents with the snapshot.
        _CopyFieldGroup(_originalFieldGroup, _fieldGroup)
    End Sub

    Private Sub ButtonOk_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOk.Click
        _fieldGroup.GroupName = TextBoxFieldSetName.Text
        _fieldGroup.TabName = TextBoxTabLabel.Text

        ' The association list is rebuilt only from checked items. Each id comes from the item's
        ' Tag and each name from its text.
        _fieldGroup.AssociatedInstruments.Clear()

        For Each instrumentItem As ListViewItem In ListViewInstruments.CheckedItems
            _fieldGroup.AssociatedInstruments.Add(New InstrumentLite With {.InstrumentId = CInt(instrumentItem.Tag), .InstrumentName = instrumentItem.Text})
        Next

        Dim customFieldsService As New Services.CustomFieldsService(SqlConnectionString)
        ' When this call returns no items, answer stays OK and no second save is made.
        Dim validationItems As List(Of BrateNo.Common.Core.ValidationItem) = customFieldsService.SaveCustomFieldGroup(_fieldGroup, True)

        Dim answer As DialogResult = DialogResult.OK
        If validationItems.Any() Then
            Using dvrf As New BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm(validationItems)
                answer = dvrf.ShowDialog(Me)
            End Using
            If answer = Windows.Forms.DialogResult.OK Then
                ' The result of this second save is not examined.
                customFieldsService.SaveCustomFieldGroup(_fieldGroup, False)
            End If
        End If

        ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
        If answer = Windows.Forms.DialogResult.OK Then DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub EditExtendedFieldGroupForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.ActiveControl = TextBoxFieldSetName
    End Sub

    ''' <summary>
    ''' Tab moves focus to the next grid row and wraps from the last row to the first. With four
    ''' rows, row 3 goes to 0. Setting Handled stops Tab from leaving the grid.
    ''' </summary>
    Private Sub GridControFields_ProcessGridKey(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridControlFields.ProcessGridKey
        Dim keyData As System.Windows.Forms.Keys = e.KeyCode
        If keyData = System.Windows.Forms.Keys.Tab Then
            Dim view As ColumnView = TryCast(GridControlFields.FocusedView, ColumnView)
            If view IsNot Nothing Then
                If view.FocusedRowHandle = GridViewFields.RowCount - 1 Then
                    view.FocusedRowHandle = 0
                Else
                    view.FocusedRowHandle += 1
                End If
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub GridViewFields_DoubleClick(sender As Object, e As System.EventArgs) Handles GridViewFields.DoubleClick
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' MousePosition is in screen coordinates. CalcHitInfo needs coordinates relative to the
        ' grid control.
        Dim cursorPosition As Point = GridViewFields.GridControl.PointToClient(MousePosition)
        _HandleRowDoubleClick(gridView, cursorPosition)
    End Sub

    ''' <summary>
    ''' Trims the grid's context menu down through XtraGridHelper before it is shown.
    ''' </summary>
    Private Sub GridViewFields_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles GridViewFields.PopupMenuShowing
        XtraGridHelper.HideNonUsedContextMenuItems(e)
    End Sub

    ''' <summary>
    ''' Unchecking an item raises ItemCheck, so instruments owned by other groups turn gray again.
    ''' </summary>
    Private Sub LinkLabelClearAll_Click(sender As System.Object, e As System.EventArgs) Handles LinkLabelClearAll.Click
        For Each checkedLvi As ListViewItem In ListViewInstruments.CheckedItems
            checkedLvi.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Checks every instrument not owned by another group. Because none of them are in
    ''' _otherAssignedInstruments, ItemCheck never asks for confirmation here.
    ''' </summary>
    Private Sub LinkLabelSelectUnassigned_Click(sender As System.Object, e As System.EventArgs) Handles LinkLabelSelectUnassigned.Click
        For Each itm As ListViewItem In ListViewInstruments.Items
            If Not _otherAssignedInstruments.Contains(CInt(itm.Tag)) Then
                itm.Checked = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the state changes, so assigning e.NewValue decides the outcome.
    ''' Checking an instrument owned by another group asks for confirmation, and No is the default.
    ''' The id list itself stays unchanged, so checking the same instrument again asks again.
    ''' </summary>
    Private Sub ListViewInstruments_ItemCheck(sender As System.Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles ListViewInstruments.ItemCheck
        If e.CurrentValue = CheckState.Unchecked AndAlso e.NewValue = CheckState.Checked Then
            Dim id As Int32 = CInt(ListViewInstruments.Items(e.Index).Tag)
            If _otherAssignedInstruments.Any(Function(instrumentId As Int32) instrumentId = id) Then
                If MessageBox.Show("This instrument is assigned to another Field Group.  Would you like to re-assign it to this one?", "Override Selection", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    e.NewValue = CheckState.Checked
                    ListViewInstruments.Items(e.Index).ForeColor = Color.Black
                Else
                    e.NewValue = CheckState.Unchecked
                End If
            End If
        ElseIf e.CurrentValue = CheckState.Checked AndAlso e.NewValue = CheckState.Unchecked Then
            Dim id As Object = ListViewInstruments.Items(e.Index).Tag
            If _otherAssignedInstruments.Contains(CInt(id)) Then
                ' Gray marks an instrument that will stay with its other group unless it is
                ' checked again.
                ListViewInstruments.Items(e.Index).ForeColor = Color.Gray
            End If
        End If
    End Sub

    ''' <summary>
    ''' The button Tag selects the action: 3 removes the focused field and 2 edits it. Any other tag
    ''' does nothing. The row comes from the focused handle, not from the button's position.
    ''' </summary>
    Private Sub RepositoryItemButtonEditControls_ButtonPressed(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RepositoryItemButtonEditControls.ButtonPressed
        Dim handle As Int32 = GridViewFields.FocusedRowHandle
        Dim row As Common.POCO.CustomField = TryCast(GridViewFields.GetRow(handle), Common.POCO.CustomField)
        If CInt(e.Button.Tag) = 3 Then
            _fieldGroup.Fields.Remove(row)
            GridViewFields.RefreshData()
        ElseIf CInt(e.Button.Tag) = 2 Then
            Dim dlgResult As DialogResult = _EditField(row)
            If dlgResult = System.Windows.Forms.DialogResult.OK Then
                GridViewFields.RefreshData()
            End If
        End If
    End Sub

    Private Sub TextBoxFieldSetName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxFieldSetName.Enter
        ' SelectAll is deferred with BeginInvoke so that it runs after focus handling has finished
        ' and the whole text stays selected.
        Me.BeginInvoke(New Action(Sub() DirectCast(sender, System.Windows.Forms.TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxTabLabel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxTabLabel.Enter
        Me.BeginInvoke(New Action(Sub() DirectCast(sender, System.Windows.Forms.TextBox).SelectAll()))
    End Sub
End Class
End Namespace
