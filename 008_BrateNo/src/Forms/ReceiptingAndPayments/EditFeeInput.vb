Imports BrateNo.Common.POCO.InitializationInfo
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Forms.ReceiptingAndPayments
''' <summary>
''' Adds or edits the fee input held by the initialization info and saves it through the receipt
''' service. Cancel puts the fields the dialog wrote back to their first values.
''' </summary>
Public Class EditFeeInput
    Inherits BratenoFormTemplate

    Private ReadOnly _feeInput As Common.POCO.FeeInput
    ''' <summary>
    ''' A snapshot of the nine fields this dialog can write. OK writes the user's edits straight
    ''' into the caller's object before validation runs, so Cancel copies this snapshot back to undo
    ''' them.
    ''' </summary>
    Private ReadOnly _originalFeeInput As Common.POCO.FeeInput

    Public Sub New(initializationInfo As EditFeeInputInitializationInfo)
        InitializeComponent()
        _feeInput = initializationInfo.FeeInput
        ' The snapshot is taken before _LoadFields runs or the user edits anything. String fields
        ' share their references and nullable integers are copied by value, so later assignments
        ' to _feeInput do not change this snapshot.
        _originalFeeInput = New Common.POCO.FeeInput() With {
            .Name = _feeInput.Name, .Code = _feeInput.Code, .PRIAName = _feeInput.PRIAName,
            .SortOrder = _feeInput.SortOrder, .MaxLength = _feeInput.MaxLength, .LookupGroup = _feeInput.LookupGroup,
            .Type = _feeInput.Type, .InternalType = _feeInput.InternalType, .CustomFieldId = _feeInput.CustomFieldId}

        ' Type codes as the receipt processor names them.
        ComboBoxType.DisplayMember = "Value"
        ComboBoxType.ValueMember = "Key"
        ComboBoxType.DataSource = New List(Of KeyValuePair(Of String, String)) From {
            New KeyValuePair(Of String, String)("b", "Boolean"), New KeyValuePair(Of String, String)("d", "Date"),
            New KeyValuePair(Of String, String)("i", "Integer"), New KeyValuePair(Of String, String)("n", "Numeric"),
            New KeyValuePair(Of String, String)("t", "Text"), New KeyValuePair(Of String, String)("tm", "Time"),
            New KeyValuePair(Of String, String)("p", "Party")}

        ' The leading empty entry lets the user choose no internal type. OK turns that empty entry
        ' back into Nothing.
        ComboBoxInternalType.Items.Add(String.Empty)
        ' Internal types are listed by their enum names, so InternalType is stored as that name's
        ' text, and _LoadFields selects the entry by matching that text.
        ComboBoxInternalType.Items.AddRange([Enum].GetNames(GetType(Common.Enums.FeeInputInternalTypes)))

        ComboBoxCustomField.DisplayMember = "DisplayText"
        ComboBoxCustomField.ValueMember = "Value"
        ComboBoxCustomField.DataSource = initializationInfo.CustomFields

        If initializationInfo.IsNew Then
            Text = "Add Fee Input"
            ' A new input starts with no type selected. If the user leaves it that way,
            ' SelectedValue is Nothing and TryCast stores Nothing as the Type.
            ComboBoxType.SelectedIndex = -1
        Else
            Text = "Edit Fee Input"
            _LoadFields()
        End If
    End Sub

    Private Sub _LoadFields()
        TextBoxName.Text = _feeInput.Name
        TextBoxCode.Text = _feeInput.Code
        TextBoxPRIAName.Text = _feeInput.PRIAName
        ' An empty box means the value is absent. OK parses the box back, and a blank entry
        ' becomes Nothing again.
        TextBoxSortOrder.Text = If(_feeInput.SortOrder.HasValue, _feeInput.SortOrder.Value.ToString(), String.Empty)
        TextBoxMaxLength.Text = If(_feeInput.MaxLength.HasValue, _feeInput.MaxLength.Value.ToString(), String.Empty)
        TextBoxLookupGroup.Text = _feeInput.LookupGroup
        ' A null type becomes an empty string, which matches none of the type keys.
        ComboBoxType.SelectedValue = If(_feeInput.Type, String.Empty)
        ' A null internal type selects the empty entry added in the constructor.
        ComboBoxInternalType.SelectedItem = If(_feeInput.InternalType, String.Empty)
        ' When there is no stored id, the combo keeps whatever selection the data binding gave it.
        If _feeInput.CustomFieldId.HasValue Then
            ComboBoxCustomField.SelectedValue = _feeInput.CustomFieldId.Value
        End If
    End Sub

    ''' <summary>
    ''' Without this restore, an OK attempt whose warnings were declined would leave the edited
    ''' values in the caller's object.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _feeInput.Name = _originalFeeInput.Name
        _feeInput.Code = _originalFeeInput.Code
        _feeInput.PRIAName = _originalFeeInput.PRIAName
        _feeInput.SortOrder = _originalFeeInput.SortOrder
        _feeInput.MaxLength = _originalFeeInput.MaxLength
        _feeInput.LookupGroup = _originalFeeInput.LookupGroup
        _feeInput.Type = _originalFeeInput.Type
        _feeInput.InternalType = _originalFeeInput.InternalType
        _feeInput.CustomFieldId = _originalFeeInput.CustomFieldId
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' One scratch variable serves both parses. TryParse overwrites it on each call, so the
        ' second parse does not see the first value.
        Dim number As Integer
        _feeInput.Name = TextBoxName.Text.Trim()
        _feeInput.Code = TextBoxCode.Text.Trim()
        _feeInput.PRIAName = TextBoxPRIAName.Text.Trim()
        ' CType(Nothing, Integer?) makes the If expression return Integer?. A plain Nothing here
        ' would turn into 0. For example, " 12 " gives 12, while "" or "abc" gives Nothing.
        _feeInput.SortOrder = If(Integer.TryParse(TextBoxSortOrder.Text.Trim(), number), number, CType(Nothing, Integer?))
        _feeInput.MaxLength = If(Integer.TryParse(TextBoxMaxLength.Text.Trim(), number), number, CType(Nothing, Integer?))
        _feeInput.LookupGroup = TextBoxLookupGroup.Text.Trim()
        _feeInput.Type = TryCast(ComboBoxType.SelectedValue, String)
        ' Choosing the empty entry stores Nothing, never an empty string.
        _feeInput.InternalType = If(String.IsNullOrEmpty(CStr(ComboBoxInternalType.SelectedItem)), Nothing, CStr(ComboBoxInternalType.SelectedItem))
        Dim customField = TryCast(ComboBoxCustomField.SelectedItem, StandardComboBoxItem)
        ' An entry with no value, or with a value of 0 or less, stores no custom field. A value of
        ' 7 stores 7.
        _feeInput.CustomFieldId = If(customField IsNot Nothing AndAlso customField.Value.GetValueOrDefault() > 0, customField.Value, Nothing)

        Dim feeInput = _feeInput
        With New Services.ReceiptService(modMain.SqlConnectionString)
            ' The first call passes True and returns validation items. When the list is empty, no
            ' second call is made and the dialog closes with OK.
            Dim validationItems = .SaveFeeInput(feeInput, True)
            Dim result = DialogResult.OK

            If validationItems.Any() Then
                Dim validationForm As New MiscellaneousDialogs.DisplayValidationResultsForm(validationItems)
                ' Any answer other than OK from the results form leaves result not OK, so nothing
                ' more is saved.
                result = validationForm.ShowDialog(Me)
                If result = DialogResult.OK Then
                    ' The same object is saved again, this time passing False, only after the user
                    ' accepts the listed items.
                    .SaveFeeInput(feeInput, False)
                End If
            End If

            ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
            If result = DialogResult.OK Then DialogResult = DialogResult.OK
        End With
    End Sub
End Class
End Namespace
