' Edits a fee structure in a dialog: its name, its active and pages flags, its fee items, and the
' department instruments that use it. The constructor snapshots the caller's fee structure, fills
' the fee item list and starts a background load of departments. Choosing a department then lists
' its instruments, with those already linked shown as checked. Enabling or disabling a fee item is
' written to the database at once. The name, flags, item list and instrument links are written
' only by OK, which saves the structure, lets the user accept validation warnings, and then
' updates the linked and unlinked instruments. Cancel copies the snapshot back onto the caller's
' object.
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Core
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports System.ComponentModel
Imports BrateNo.Services

Namespace BrateNo.Forms.ReceiptingAndPayments
''' <summary>
''' Dialog form that edits the FeeStructure passed to its constructor in place, so its changes are
''' visible on that same object.
''' </summary>
Public Class EditFeeStructure
    Private Const CANNOT_DISABLE_FEE_STRUCTURE_WARNING As String = "This Fee Structure is associated with one or more department instruments and cannot be made inactive."
    ''' <summary>
    ''' The caller's fee structure; every handler reads and writes this object directly rather than
    ''' a copy.
    ''' </summary>
    Private ReadOnly _feeStructure As Common.POCO.FeeStructure
    ''' <summary>
    ''' Snapshot taken in the constructor and copied back by Cancel; its fee items are separate
    ''' objects, so edits to the live items do not reach it.
    ''' </summary>
    Private ReadOnly _originalFeeStructure As Common.POCO.FeeStructure
    ''' <summary>
    ''' Loads the department list off the UI thread, once, at construction.
    ''' </summary>
    Private ReadOnly _formLoadingBackgroundWorker As BackgroundWorker
    ''' <summary>
    ''' Instruments the user unchecked, written with fee structure id 0 when OK saves; checking an
    ''' instrument again removes it from here.
    ''' </summary>
    Private ReadOnly _departmentInstrumentsToClearFeeStructureOn As List(Of DepartmentInstrument)
    ''' <summary>
    ''' True while the instrument list is being refilled, so check marks set by code are not treated
    ''' as user choices in ListViewInstrumentTypes_ItemChecked.
    ''' </summary>
    Private _departmentLoading As Boolean

    ''' <summary>
    ''' Parameterless constructor leaves every field unset; the handlers below dereference
    ''' _feeStructure and rely on the other constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' isNew only chooses the title; both modes edit the given object in the same way.
    ''' </summary>
    Public Sub New(ByVal isNew As Boolean, ByVal feeStructure As Common.POCO.FeeStructure)
        InitializeComponent()
        _feeStructure = feeStructure
        _originalFeeStructure = New Common.POCO.FeeStructure()
        _originalFeeStructure.IsActive = _feeStructure.IsActive
        ' The instrument list is copied because checking and unchecking add to and remove from the
        ' live list, and the snapshot must stay unchanged; a null list stays null.
        If _feeStructure.DepartmentInstruments IsNot Nothing Then
            _originalFeeStructure.DepartmentInstruments = _feeStructure.DepartmentInstruments.ToList()
        Else
            _originalFeeStructure.DepartmentInstruments = _feeStructure.DepartmentInstruments
        End If

        ' Each fee item is copied field by field because the live items are handed to EditFeeItem
        ' and toggled by Disable/Enable; shared objects would carry those changes into the
        ' snapshot.
        For Each fee As Common.POCO.FeeItem In _feeStructure.FeeItems
            Dim feeItem As New Common.POCO.FeeItem()
            feeItem.AccountId = fee.AccountId
            feeItem.AccountName = fee.AccountName
            feeItem.FeeItemId = fee.FeeItemId
            feeItem.FeeStructureId = fee.FeeStructureId
            feeItem.Formula = fee.Formula
            feeItem.IsActive = fee.IsActive
            feeItem.LabelCode = fee.LabelCode
            feeItem.Name = fee.Name
            feeItem.SeparateLineItem = fee.SeparateLineItem
            feeItem.AccountGroupName = fee.AccountGroupName
            _originalFeeStructure.FeeItems.Add(feeItem)
        Next

        _originalFeeStructure.FeeStructureId = _feeStructure.FeeStructureId
        _originalFeeStructure.Name = _feeStructure.Name

        _formLoadingBackgroundWorker = New BackgroundWorker()
        _departmentInstrumentsToClearFeeStructureOn = New List(Of DepartmentInstrument)

        If (isNew) Then
            Me.Text = "Add Fee Structure"
        Else
            Me.Text = "Edit Fee Structure"
        End If

        ' Fee fields are filled before the worker starts; the department combo stays empty until
        ' the completed handler supplies the list.
        _LoadFeeStructureFields()
        AddHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        AddHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted
        ' DoWork runs on a pool thread; the completed handler is raised back on the UI thread that
        ' started the worker.
        _formLoadingBackgroundWorker.RunWorkerAsync()
    End Sub

    Private Sub _FormLoadingBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' A failed load arrives in e.Error; it is shown here, on the UI thread, and the department
        ' combo then stays empty.
        Dim departments As List(Of StandardComboBoxItem) = If(e.Error Is Nothing, TryCast(e.Result, List(Of StandardComboBoxItem)), Nothing)

        ' Binding the combo raises ComboBoxDepartments_SelectedValueChanged, which fills the
        ' instrument list.
        If (departments IsNot Nothing) Then
            _LoadInstrumentTypeFields(departments)
        ElseIf e.Error IsNot Nothing Then
            MessageBox.Show("The departments could not be loaded." & Environment.NewLine & e.Error.Message)
        End If

        ' Handlers are detached because the worker runs only once for the life of the form.
        RemoveHandler _formLoadingBackgroundWorker.DoWork, AddressOf _FormLoadingBackgroundWorker_DoWork
        RemoveHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _FormLoadingBackgroundWorker_RunWorkerCompleted
    End Sub

    Private Sub _FormLoadingBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' Runs on the worker thread, so it touches no controls; the list reaches the completed
        ' handler through e.Result.
        Dim departmentService As New DepartmentService(SqlConnectionString)
        Dim departmentCriteria = New DepartmentCriteria()
        departmentCriteria.UserId = CurrentUser.UserID()
        ' Asks for an extra first entry, with empty text, ahead of the departments.
        departmentCriteria.IncludeAdditionalItemFirst = True
        departmentCriteria.AdditionalFirstItemText = String.Empty
        Dim departments = departmentService.GetDepartmentsForSelection(departmentCriteria)
        e.Result = departments
    End Sub

    Private Sub ButtonAddFee_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonAddFee.Click
        ' The new item starts active and carries this structure's id; if the dialog is not
        ' confirmed, it is discarded.
        Dim addFeeItem As New Common.POCO.FeeItem()

        addFeeItem.FeeStructureId = _feeStructure.FeeStructureId
        addFeeItem.IsActive = True
        ' Passing String.Empty keeps every item with a non-empty name in the list used for the
        ' duplicate-name check.
        Dim editFeeItemForm = New EditFeeItem(True, addFeeItem, _GetFeeItemNamesForValidation(String.Empty))
        Dim result = editFeeItemForm.ShowDialog(Me)
        editFeeItemForm.Dispose()

        If (result = DialogResult.OK) Then
            Dim listItem As New ListViewItem()
            listItem.Text = addFeeItem.Name
            listItem.SubItems.Add(addFeeItem.Formula)
            listItem.SubItems.Add(addFeeItem.AccountName)
            listItem.SubItems.Add(addFeeItem.AccountGroupName)
            listItem.Tag = addFeeItem
            ListViewFeeItems.Items.Add(listItem)
            ' Added to the live list as well as the view, although ButtonOk_Click later rebuilds
            ' the live list from the view rows.
            _feeStructure.FeeItems.Add(addFeeItem)
            'let's populate the feeItems in alphabetical sequence for a later save
            _feeStructure.FeeItems = _feeStructure.FeeItems.OrderBy(
                Function(item As Common.POCO.FeeItem) item.Name).ToList()
        End If
    End Sub

    ''' <summary>
    ''' Copies the snapshot back onto the caller's object; RequirePagesInput is not in the snapshot
    ''' and is only ever changed by OK.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCancel.Click
        'Restore all proteties to initial property state for escaping form cancel
        _feeStructure.IsActive = _originalFeeStructure.IsActive
        _feeStructure.DepartmentInstruments = _originalFeeStructure.DepartmentInstruments
        _feeStructure.FeeItems = _originalFeeStructure.FeeItems
        _feeStructure.FeeStructureId = _originalFeeStructure.FeeStructureId
        _feeStructure.Name = _originalFeeStructure.Name
    End Sub

    Private Sub ButtonDisableEnable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDisableEnable.Click
        Dim feeItem As Common.POCO.FeeItem
        Dim listItem As ListViewItem

        ' Exactly one row must be selected; with none or several selected, the click does nothing.
        If (ListViewFeeItems.SelectedItems.Count = 1) Then
            listItem = ListViewFeeItems.SelectedItems(0)
            feeItem = DirectCast(listItem.Tag, Common.POCO.FeeItem)

            'Disable/Enable feeItem
            If (feeItem.IsActive = True) Then
                ' _SetFeeItemActiveStatus changes the same object held in the row's Tag and greys
                ' or restores the row; the next line sets the flag again on that object.
                _SetFeeItemActiveStatus(False)
                feeItem.IsActive = False
            Else
                _SetFeeItemActiveStatus(True)
                feeItem.IsActive = True
            End If

            _UpdateEditAndDisableButtonDisplay()
            ' The new status is written to the database immediately, not deferred to OK.
            Dim receiptService As New Services.ReceiptService(SqlConnectionString)
            receiptService.UpdateFeeItemActiveStatus(feeItem.FeeItemId, feeItem.IsActive)
        End If
    End Sub

    Private Sub ButtonEditFee_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEditFee.Click
        _EditSelectedFeeItem()
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonOk.Click
        Dim saveSucceded As Boolean = True
        ' The live list is rebuilt from the view rows so that it matches what the user sees, and
        ' is then sorted by name.
        _feeStructure.FeeItems.Clear()
        _feeStructure.Name = TextBoxFeeStructureName.Text.Trim()
        _feeStructure.IsActive = CheckBoxActive.Checked
        _feeStructure.RequirePagesInput = CheckBoxRequirePages.Checked

        For Each listItem As ListViewItem In ListViewFeeItems.Items
            Dim feeItem = DirectCast(listItem.Tag, Common.POCO.FeeItem)
            _feeStructure.FeeItems.Add(feeItem)
        Next

        _feeStructure.FeeItems = _feeStructure.FeeItems.OrderBy(
            Function(item As Common.POCO.FeeItem) item.Name).ToList()
        Dim receiptService = New Services.ReceiptService(SqlConnectionString)
        ' The first call passes True and returns validation items; an empty result counts as a
        ' successful save.
        Dim validationItems = receiptService.SaveFeeStructure(_feeStructure, True)
        Dim result As DialogResult = DialogResult.OK

        If (validationItems.Any()) Then
            saveSucceded = False
            ' With warnings, the user decides: OK saves again with False and goes on, while any
            ' other result leaves saveSucceded False and skips the instrument updates.
            Dim validationDisplay As New DisplayValidationResultsForm(validationItems)
            result = validationDisplay.ShowDialog(Me)
            validationDisplay.Dispose()

            If (result = DialogResult.OK) Then
                receiptService.SaveFeeStructure(_feeStructure, False)
                saveSucceded = True
            End If
        End If

        If (saveSucceded) Then
            ' Instrument links are written only after a successful save and use
            ' _feeStructure.FeeStructureId.
            _SaveRelatedInstrumentTypes()
        End If

        ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
        If (result = DialogResult.OK) Then Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub CheckBoxActive_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxActive.CheckedChanged
        ' Unchecking is refused while any instrument is linked; setting Checked back to True
        ' raises this handler again, which then does nothing.
        If (Not CheckBoxActive.Checked) Then
            If (_feeStructure.DepartmentInstruments.Any()) Then
                MessageBox.Show(CANNOT_DISABLE_FEE_STRUCTURE_WARNING)
                CheckBoxActive.Checked = True
            End If
        End If
    End Sub

    Private Sub ComboBoxDepartments_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxDepartments.SelectedValueChanged
        ' Set first so that the Checked assignments below skip the collection logic in
        ' ListViewInstrumentTypes_ItemChecked.
        _departmentLoading = True
        Dim instrumentService As New InstrumentService(SqlConnectionString)
        ' Lists the chosen department's instruments; which of them are checked comes from the live
        ' collection below, not from this query.
        Dim departmentInstruments = instrumentService.GetFeeStructureDepartmentInstruments(_feeStructure.FeeStructureId, CInt(ComboBoxDepartments.SelectedValue))
        'This will only allow clearing of the check marks. The department instrument collection of the fee structure won't change until save.
        ListViewInstrumentTypes.Items.Clear()

        For Each departmentInstrument As DepartmentInstrument In departmentInstruments.OrderBy(Function(x) x.InstrumentName).OrderBy(Function(x) x.InstrumentName)
            Dim listItem As New ListViewItem()
            listItem.Text = departmentInstrument.InstrumentName
            listItem.Tag = departmentInstrument
            ListViewInstrumentTypes.Items.Add(listItem)
        Next

        ' Checks each listed instrument whose InstrumentId matches one in the live collection for
        ' this department, so unsaved choices survive switching departments.
        For Each selectedInstrument In _feeStructure.DepartmentInstruments.Where(Function(instrument) instrument.DepartmentId = ComboBoxDepartments.SelectedValue)

            For Each instrumentListItem As ListViewItem In ListViewInstrumentTypes.Items

                Dim instrument As DepartmentInstrument = DirectCast(instrumentListItem.Tag, DepartmentInstrument)

                If (instrument.InstrumentId = selectedInstrument.InstrumentId) Then
                    instrumentListItem.Checked = True
                End If
            Next
        Next

        _departmentLoading = False
    End Sub
    Private Sub EditFeeStructure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This is here to ensure that all controls are loaded and ready to be interacted with.
        Me.Show()
        Application.DoEvents()
        ' Focus lands in the name box, whose Enter handler then selects its text.
        TextBoxFeeStructureName.Focus()
    End Sub

    Private Sub LinkLabelClear_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelClear.LinkClicked
        ' Setting Checked on each row raises ItemChecked, so clearing queues every listed
        ' instrument for unlinking at save, and selecting all links each one.
        _CheckOrUncheckInstruments(False)
    End Sub

    Private Sub LinkLabelSelectAll_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabelSelectAll.LinkClicked
        _CheckOrUncheckInstruments(True)
    End Sub

    Private Sub ListViewFeeItems_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListViewFeeItems.DoubleClick
        Dim feeItem As Common.POCO.FeeItem
        Dim listItem As ListViewItem

        If (ListViewFeeItems.SelectedItems.Count = 1) Then
            listItem = ListViewFeeItems.SelectedItems(0)
            feeItem = DirectCast(listItem.Tag, Common.POCO.FeeItem)

            ' Double-click edits only active items, matching the enabled state of the Edit button.
            If (feeItem.IsActive) Then
                _EditSelectedFeeItem()
            End If
        End If
    End Sub

    Private Sub ListViewFeeItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListViewFeeItems.SelectedIndexChanged
        _UpdateEditAndDisableButtonDisplay()
    End Sub

    Private Sub ListViewInstrumentTypes_ItemChecked(ByVal sender As Object, ByVal e As ItemCheckedEventArgs) Handles ListViewInstrumentTypes.ItemChecked

        ' Ignored while code is refilling the instrument list.
        If (_departmentLoading = False) Then
            Dim currentDepartmentInstrument As DepartmentInstrument = DirectCast(e.Item.Tag, DepartmentInstrument)

            'Populate collection of selected department instruments on user selection.
            If (e.Item.Checked AndAlso (Not _feeStructure.DepartmentInstruments.Contains(currentDepartmentInstrument))) Then
                _feeStructure.DepartmentInstruments.Add(currentDepartmentInstrument)
                _departmentInstrumentsToClearFeeStructureOn.Remove(currentDepartmentInstrument)
            Else
                Dim departmentInstrument = _feeStructure.DepartmentInstruments.
                    SingleOrDefault(Function(item) item.DepartmentInstrumentId = currentDepartmentInstrument.DepartmentInstrumentId)

                If (departmentInstrument IsNot Nothing) Then
                    _feeStructure.DepartmentInstruments.Remove(departmentInstrument)
                End If

                If (Not _departmentInstrumentsToClearFeeStructureOn.Contains(currentDepartmentInstrument)) Then
                    _departmentInstrumentsToClearFeeStructureOn.Add(currentDepartmentInstrument)
                End If
            End If
        End If
    End Sub

    Private Sub _CheckOrUncheckInstruments(ByVal checked As Boolean)

        For Each listItem As ListViewItem In ListViewInstrumentTypes.Items
            listItem.Checked = checked
        Next
    End Sub

    Private Sub _EditSelectedFeeItem()
        Dim feeItem As Common.POCO.FeeItem
        Dim listItem As ListViewItem

        If (ListViewFeeItems.SelectedItems.Count = 1) Then
            listItem = ListViewFeeItems.SelectedItems(0)
            feeItem = DirectCast(listItem.Tag, Common.POCO.FeeItem)
            ' The item's own name is left out of the duplicate check, so keeping that name passes;
            ' the row is refreshed from the same object after OK.
            Dim editFeeItemForm = New EditFeeItem(False, feeItem, _GetFeeItemNamesForValidation(feeItem.Name))
            Dim result = editFeeItemForm.ShowDialog(Me)
            editFeeItemForm.Dispose()

            If (result = DialogResult.OK) Then
                listItem.Text = feeItem.Name
                listItem.SubItems.Item(1).Text = feeItem.Formula
                listItem.SubItems.Item(2).Text = feeItem.AccountName
                listItem.SubItems.Item(3).Text = feeItem.AccountGroupName
                listItem.Tag = feeItem
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the listed fee items whose names differ, ignoring case, from the given name; for
    ''' example, rows "Copy" and "Search" with "copy" excluded give only "Search".
    ''' </summary>
    Private Function _GetFeeItemNamesForValidation(ByVal nameOfFeeItemToExclude As String) As List(Of Common.POCO.FeeItem)

        Dim feeItems As New List(Of Common.POCO.FeeItem)

        For Each listItem As ListViewItem In ListViewFeeItems.Items
            Dim feeItem = DirectCast(listItem.Tag, Common.POCO.FeeItem)

            If (Not feeItem.Name.Equals(nameOfFeeItemToExclude, StringComparison.OrdinalIgnoreCase)) Then
                feeItems.Add(feeItem)
            End If
        Next

        Return feeItems
    End Function

    Private Sub _SaveRelatedInstrumentTypes()
        'Update all selected instrument types as associated with this fee structure
        Dim instrumentService As New InstrumentService(SqlConnectionString)
        ' Each instrument is written under its own department id, including ones checked under
        ' another department.

        For Each selectedInstrumentType As DepartmentInstrument In _feeStructure.DepartmentInstruments
            instrumentService.UpdateDepartmentInstrumentFeeStructureId(selectedInstrumentType.DepartmentId, selectedInstrumentType.InstrumentId, _feeStructure.FeeStructureId)
        Next

        'Update all unselected instrument types as no longer associated with this fee structure
        For Each unselectedInstrumentType As DepartmentInstrument In _departmentInstrumentsToClearFeeStructureOn
            ' Unchecked instruments are written with fee structure id 0, after the checked ones
            ' have been linked.
            instrumentService.UpdateDepartmentInstrumentFeeStructureId(unselectedInstrumentType.DepartmentId, unselectedInstrumentType.InstrumentId, 0)
        Next

        ' Leaves the caller's collection sorted by instrument name.
        _feeStructure.DepartmentInstruments = _feeStructure.DepartmentInstruments.OrderBy(
                Function(item As DepartmentInstrument) item.InstrumentName).ToList()
    End Sub

    ''' <summary>
    ''' Acts on the single selected row only; a ForeColor of Nothing restores the list view's
    ''' default text colour.
    ''' </summary>
    Private Sub _SetFeeItemActiveStatus(ByVal isActive As Boolean)
        Dim fee As Common.POCO.FeeItem
        Dim listItem As ListViewItem

        If (ListViewFeeItems.SelectedItems.Count = 1) Then
            listItem = ListViewFeeItems.SelectedItems(0)
            fee = DirectCast(listItem.Tag, Common.POCO.FeeItem)
            fee.IsActive = isActive
            listItem.Tag = fee
            If isActive Then
                listItem.ForeColor = Nothing
            Else
                listItem.ForeColor = System.Drawing.Color.Gray
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from the live object, with inactive items greyed as
    ''' _SetFeeItemActiveStatus would show them; setting CheckBoxActive here raises its
    ''' CheckedChanged handler.
    ''' </summary>
    Private Sub _LoadFeeStructureFields()
        TextBoxFeeStructureName.Text = _feeStructure.Name
        CheckBoxActive.Checked = _feeStructure.IsActive
        CheckBoxRequirePages.Checked = _feeStructure.RequirePagesInput

        For Each fee As Common.POCO.FeeItem In _feeStructure.FeeItems
            Dim listItem As New ListViewItem()
            listItem.Text = fee.Name
            listItem.SubItems.Add(fee.Formula)
            listItem.SubItems.Add(fee.AccountName)
            listItem.SubItems.Add(fee.AccountGroupName)
            listItem.Tag = fee

            If fee.IsActive = False Then
                listItem.ForeColor = System.Drawing.Color.Gray
            End If

            ListViewFeeItems.Items.Add(listItem)
        Next
    End Sub

    Private Sub _LoadInstrumentTypeFields(ByVal departments As List(Of StandardComboBoxItem))
        ComboBoxDepartments.DisplayMember = "DisplayText"
        ComboBoxDepartments.ValueMember = "Value"
        ComboBoxDepartments.DataSource = departments
        ' Preselects the department whose text equals the user's current department, ignoring
        ' case; SingleOrDefault throws if two entries match, and with no match the combo keeps its
        ' default selection.
        Dim comboItem As StandardComboBoxItem = departments.SingleOrDefault(Function(item) item.DisplayText IsNot Nothing AndAlso item.DisplayText.Equals(CurrentUser.CurrentDept, StringComparison.OrdinalIgnoreCase))

        If (comboItem IsNot Nothing) Then
            ComboBoxDepartments.SelectedItem = comboItem
        End If
    End Sub

    Private Sub _UpdateEditAndDisableButtonDisplay()
        ' Both buttons start disabled and are enabled only for a single selected row; Edit also
        ' needs the item to be active.
        ButtonEditFee.Enabled = False
        ButtonDisableEnable.Enabled = False
        Dim feeItem As Common.POCO.FeeItem
        Dim listItem As ListViewItem

        If (ListViewFeeItems.SelectedItems.Count = 1) Then
            listItem = ListViewFeeItems.SelectedItems(0)
            feeItem = DirectCast(listItem.Tag, Common.POCO.FeeItem)

            If feeItem.IsActive = True Then
                ButtonDisableEnable.Text = "Disable Fee Item"
                ButtonDisableEnable.Image = Global.My.Resources.Resources.Disable16x16
                ' The widths differ to fit the two captions.
                ButtonDisableEnable.Size = New Drawing.Size(114, 23)
            Else
                ButtonDisableEnable.Text = "Enable Fee Item"
                ButtonDisableEnable.Image = Global.My.Resources.Resources.Enable
                ButtonDisableEnable.Size = New Drawing.Size(110, 23)
            End If

            If feeItem.IsActive Then
                ButtonEditFee.Enabled = True
            End If

            ButtonDisableEnable.Enabled = True
        End If
    End Sub

    Private Sub TextBoxFeeStructureName_Enter(sender As Object, e As EventArgs) Handles TextBoxFeeStructureName.Enter
        ' BeginInvoke defers SelectAll until the pending focus and mouse messages are handled, so
        ' clicking into the box does not undo the selection.
        Me.BeginInvoke(New Action(AddressOf TextBoxFeeStructureName.SelectAll))
    End Sub
End Class
End Namespace
