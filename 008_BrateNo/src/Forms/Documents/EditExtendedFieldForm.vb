' A dialog that edits one custom field record in place. The constructor keeps a snapshot of the
' caller's object and drops the field's own name and sort order from the lists of other fields'
' values. It then binds the type list and fills the controls. Text edits set a dirty flag. OK
' writes the control values back into the caller's object and validates them through
' CustomFieldsService, closing with OK only when there are no errors or the results dialog returns
' OK. Cancel, or declining the confirmation, copies the snapshot back.
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Services

Namespace BrateNo.Forms.Documents
Public Class EditExtendedFieldForm
#Region " PRIVATE FIELDS "

    ''' <summary>
    ''' The caller's own instance; edits land directly in it, so the caller sees them without a
    ''' return value.
    ''' </summary>
    Private ReadOnly _extendedField As Common.POCO.CustomField
    ''' <summary>
    ''' Snapshot taken before any edit, used to undo changes on cancel.
    ''' </summary>
    Private ReadOnly _originalExtendedField As Common.POCO.CustomField
    ''' <summary>
    ''' Held by reference, so the removal done in the constructor also changes the caller's list.
    ''' </summary>
    Private ReadOnly _otherFieldNames As List(Of String)
    Private ReadOnly _otherSortOrders As List(Of Integer)

    ''' <summary>
    ''' True once any control's text changes, or from the start for a new field; a clean OK closes
    ''' without validation.
    ''' </summary>
    Private _isDirty As Boolean

#End Region

#Region " EVENT HANDLERS "

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Undoes values written by an earlier OK attempt that left the dialog open after
        ' validation results were declined.
        _CopyCustomField(_originalExtendedField, _extendedField)
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        If _isDirty Then
            Dim result As DialogResult = DialogResult.Yes

            ' An id of 0 skips the confirmation and leaves result at Yes.
            If _extendedField.CustomFieldId <> 0 Then
                result = MessageBox.Show("If you make changes to this field it will be reflected on all documents that use this Custom Field Group. Do you wish to proceed?", "Change field?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            End If

            If result = DialogResult.Yes Then
                ' The caller's object is overwritten before validation, so it already holds the
                ' new values if the dialog stays open.
                _UpdateCustomFieldFromForm()
                Dim customFieldsService As New CustomFieldsService(modMain.SqlConnectionString)
                Dim validationErrors As List(Of ValidationItem) = customFieldsService.ValidateCustomField(_extendedField, _otherFieldNames, _otherSortOrders)
                Dim saveResult As DialogResult = DialogResult.OK

                If validationErrors.Any Then
                    Dim dialog As New DisplayValidationResultsForm(validationErrors)
                    saveResult = dialog.ShowDialog(Me)
                End If

                ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
                If saveResult = DialogResult.OK Then Me.DialogResult = DialogResult.OK
            Else
                ' Declining the confirmation discards the edits and closes with Cancel rather than
                ' leaving the form open.
                _CopyCustomField(_originalExtendedField, _extendedField)
                Me.DialogResult = DialogResult.Cancel
            End If
        Else
            ' Nothing changed, so the unmodified object is accepted as is.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub ComboBoxFieldType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFieldType.SelectedIndexChanged
        ' Enables max length only for Text and list values only for List.
        _SetControlState()
    End Sub

    Private Sub ComboBoxFieldType_TextChanged(sender As Object, e As EventArgs) Handles ComboBoxFieldType.TextChanged
        _isDirty = True
    End Sub

    Private Sub EditExtendedFieldForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.ActiveControl = TextBoxFieldName
    End Sub

    Private Sub TextBoxFieldName_Enter(sender As Object, e As EventArgs) Handles TextBoxFieldName.Enter
        ' BeginInvoke defers SelectAll until focus handling completes, so a mouse click placing
        ' the caret does not undo the selection.
        Me.BeginInvoke(New Action(Sub() CType(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxFieldName_TextChanged(sender As Object, e As EventArgs) Handles TextBoxFieldName.TextChanged
        _isDirty = True
    End Sub

    Private Sub TextBoxListValues_Enter(sender As Object, e As EventArgs) Handles TextBoxListValues.Enter
        Me.BeginInvoke(New Action(Sub() CType(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxListValues_TextChanged(sender As Object, e As EventArgs) Handles TextBoxListValues.TextChanged
        _isDirty = True
    End Sub

    Private Sub TextBoxMaxLength_Enter(sender As Object, e As EventArgs) Handles TextBoxMaxLength.Enter
        Me.BeginInvoke(New Action(Sub() CType(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxMaxLength_TextChanged(sender As Object, e As EventArgs) Handles TextBoxMaxLength.TextChanged
        _isDirty = True
    End Sub

    Private Sub TextBoxSortOrder_Enter(sender As Object, e As EventArgs) Handles TextBoxSortOrder.Enter
        Me.BeginInvoke(New Action(Sub() CType(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxSortOrder_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSortOrder.TextChanged
        _isDirty = True
    End Sub

#End Region

#Region " CONSTRUCTOR "

    ''' <summary>
    ''' The lists passed in should hold the values of the other fields; this field's own entries are
    ''' removed below.
    ''' </summary>
    Public Sub New(customField As Common.POCO.CustomField, otherFieldNames As List(Of String), otherSortOrders As List(Of Integer), isNew As Boolean)
        Me.InitializeComponent()

        _extendedField = customField
        _originalExtendedField = New Common.POCO.CustomField()
        _otherFieldNames = otherFieldNames
        _otherSortOrders = otherSortOrders

        ' Must run before anything touches _extendedField so the snapshot holds the untouched
        ' values.
        _CopyCustomField(_extendedField, _originalExtendedField)

        If isNew = True Then
            Me.Text = "Add Extended Field"
            _isDirty = True
        Else
            Me.Text = "Edit Extended Field"
        End If

        If Not String.IsNullOrWhiteSpace(_extendedField.FieldName) Then
            ' Removes only the first matching name, so a duplicate of this field's own name in the
            ' list still reaches validation.
            _otherFieldNames.Remove(_extendedField.FieldName)
        End If

        If _extendedField.SortOrder.HasValue Then
            ' The HasValue check ensures the nullable converts to the Integer that List.Remove
            ' needs.
            _otherSortOrders.Remove(_extendedField.SortOrder)
        End If
        ' The type list must be bound before _LoadFields sets SelectedValue, or that selection has
        ' no item to match.
        _LoadDataTypes()
        _LoadFields()
        ' Filling the controls fires TextChanged and sets the flag, so it is reset here to the
        ' new-field state.
        _isDirty = isNew
    End Sub

#End Region

#Region " PRIVATE METHODS "

    ''' <summary>
    ''' Copies only these seven properties; any other property on the target keeps its own value.
    ''' </summary>
    Private Sub _CopyCustomField(source As Common.POCO.CustomField, target As Common.POCO.CustomField)
        target.CustomFieldId = source.CustomFieldId
        target.FieldGroupId = source.FieldGroupId
        target.FieldName = source.FieldName
        target.FieldType = source.FieldType
        target.ListValues = source.ListValues
        target.MaxLength = source.MaxLength
        target.SortOrder = source.SortOrder
    End Sub

    Private Sub _LoadDataTypes()
        Dim customFieldsService As New CustomFieldsService(modMain.SqlConnectionString)
        Dim dataTypes As List(Of StringValueComboBoxItem) = customFieldsService.GetFieldDataTypes(True)

        ComboBoxFieldType.DisplayMember = "DisplayText"
        ComboBoxFieldType.ValueMember = "Value"
        ComboBoxFieldType.DataSource = dataTypes
    End Sub

    Private Sub _LoadFields()
        TextBoxFieldName.Text = _extendedField.FieldName
        TextBoxListValues.Text = _extendedField.ListValues
        ' A missing value shows as empty text, which _UpdateCustomFieldFromForm turns back into
        ' Nothing because IsNumeric is false for empty text.
        TextBoxMaxLength.Text = If(_extendedField.MaxLength.HasValue, _extendedField.MaxLength.Value.ToString(), String.Empty)
        TextBoxSortOrder.Text = If(_extendedField.SortOrder.HasValue, _extendedField.SortOrder.Value.ToString(), String.Empty)

        If Not String.IsNullOrWhiteSpace(_extendedField.FieldType) Then
            ComboBoxFieldType.SelectedValue = _extendedField.FieldType
        Else
            ' With no stored type, the first item of the type list becomes the default.
            ComboBoxFieldType.SelectedIndex = 0
        End If
    End Sub

    Private Sub _SetControlState()
        If ComboBoxFieldType.SelectedValue.ToString = DataTypes.Text.ToString Then
            TextBoxMaxLength.Enabled = True
            Label2.Enabled = True
            TextBoxListValues.Enabled = False
            Label4.Enabled = False
        Else
            TextBoxMaxLength.Enabled = False
            Label2.Enabled = False
            If ComboBoxFieldType.SelectedValue.ToString = DataTypes.List.ToString Then
                TextBoxListValues.Enabled = True
                Label4.Enabled = True
            Else
                TextBoxListValues.Enabled = False
                Label4.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the numeric and type values first so unreadable input leaves them Nothing or empty.
    ''' For example, "25" gives 25 and "abc" gives Nothing.
    ''' </summary>
    Private Sub _UpdateCustomFieldFromForm()
        _extendedField.FieldName = TextBoxFieldName.Text
        _extendedField.ListValues = TextBoxListValues.Text
        _extendedField.MaxLength = Nothing
        _extendedField.SortOrder = Nothing
        _extendedField.FieldType = String.Empty

        If IsNumeric(TextBoxMaxLength.Text) Then
            Try
                _extendedField.MaxLength = TextBoxMaxLength.Text
            Catch ex As OverflowException
                ' Numbers outside the integer range leave the value Nothing.
            End Try
        End If

        If IsNumeric(TextBoxSortOrder.Text) Then
            Try
                _extendedField.SortOrder = TextBoxSortOrder.Text
            Catch ex As OverflowException
                ' Numbers outside the integer range leave the value Nothing.
            End Try
        End If

        ' With no selected value, FieldType stays the empty string set above.
        If Not String.IsNullOrWhiteSpace(ComboBoxFieldType.SelectedValue) Then
            _extendedField.FieldType = ComboBoxFieldType.SelectedValue
        End If
    End Sub

#End Region
End Class
End Namespace
