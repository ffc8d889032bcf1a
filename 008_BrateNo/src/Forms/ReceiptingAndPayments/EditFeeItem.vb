Imports BrateNo.Common.Core
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Forms.ReceiptingAndPayments
''' <summary>
''' Edits one fee item of the fee structure open in EditFeeStructure. OK writes the fields into the
''' caller's item and validates them; the item is stored when the fee structure is saved.
''' </summary>
Public Class EditFeeItem
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' This is the caller's item, and OK writes the fields into it in place, whether or not
    ''' validation later passes.
    ''' </summary>
    Private ReadOnly _feeItem As Common.POCO.FeeItem
    ''' <summary>
    ''' The structure's other fee items, whose names this item may not take.
    ''' </summary>
    Private ReadOnly _otherFeeItems As List(Of Common.POCO.FeeItem)

    Public Sub New(isNew As Boolean, feeItem As Common.POCO.FeeItem, otherFeeItems As List(Of Common.POCO.FeeItem))
        InitializeComponent()
        _feeItem = feeItem
        ' Names are compared against every item in this list, so it must not hold the item being
        ' edited. Otherwise an unchanged name would be blocked as a duplicate.
        _otherFeeItems = otherFeeItems

        Dim accountService As New Services.AccountService(modMain.SqlConnectionString)
        ComboBoxAccount.DisplayMember = "DisplayText"
        ComboBoxAccount.ValueMember = "Value"
        ' The list opens with an empty-text initial entry that stands for no account, and inactive
        ' accounts are left out.
        ComboBoxAccount.DataSource = accountService.GetAccountsForSelection(
            New AccountCriteria() With {.IncludeInitialEntry = True, .InitialEntryText = String.Empty, .IncludeInactive = False})

        If isNew Then
            Text = "Add Fee Item"
            ' Index 0 is the initial entry requested above, so a new item starts with no account.
            ComboBoxAccount.SelectedIndex = 0
        Else
            Text = "Edit Fee Item"
            _LoadFields()
        End If
    End Sub

    Private Sub _LoadFields()
        TextBoxName.Text = _feeItem.Name
        TextBoxFormula.Text = _feeItem.Formula
        TextBoxLabelCode.Text = _feeItem.LabelCode
        CheckBoxSeparateLineItem.Checked = _feeItem.SeparateLineItem
        CheckBoxIncludeInMortgageRegistrationReportTotals.Checked = _feeItem.IncludeInMortgageRegistrationReportTotals
        ' When the item has no account, the combo keeps the selection made by data binding.
        If _feeItem.AccountId.HasValue Then
            ComboBoxAccount.SelectedValue = _feeItem.AccountId.Value
        End If
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim account = TryCast(ComboBoxAccount.SelectedItem, StandardComboBoxItem)
        Dim accountId As Integer? = Nothing
        ' Only a positive value counts as an account. The initial entry, with no value or a value
        ' of 0, leaves accountId as Nothing, while a value of 15 gives 15.
        If account IsNot Nothing AndAlso account.Value.HasValue AndAlso account.Value.Value > 0 Then
            accountId = account.Value.Value
        End If

        _feeItem.Name = TextBoxName.Text.Trim()
        _feeItem.Formula = TextBoxFormula.Text.Trim()
        _feeItem.LabelCode = TextBoxLabelCode.Text.Trim()
        _feeItem.SeparateLineItem = CheckBoxSeparateLineItem.Checked
        _feeItem.IncludeInMortgageRegistrationReportTotals = CheckBoxIncludeInMortgageRegistrationReportTotals.Checked
        _feeItem.AccountId = accountId

        If accountId.HasValue Then
            ' The name comes from the combo's display text, and the group is looked up for that
            ' one account. Both are cleared when there is no account, so stale names are not left
            ' behind.
            _feeItem.AccountName = account.DisplayText
            _feeItem.AccountGroupName = New Services.AccountService(modMain.SqlConnectionString).GetAccountGroupNameForAccount(accountId.Value)
        Else
            _feeItem.AccountName = Nothing
            _feeItem.AccountGroupName = Nothing
        End If

        ' The returned list is open to additions, which lets the local duplicate-name check append
        ' to it.
        Dim validationItems = New Services.ReceiptService(modMain.SqlConnectionString).ValidateFeeItem(_feeItem)
        ' Items not saved yet are checked here; the service only knows the stored ones.
        If _otherFeeItems.Any(Function(item) String.Equals(item.Name, _feeItem.Name, StringComparison.OrdinalIgnoreCase)) Then
            ' The comparison ignores case, so "Recording Fee" clashes with "recording fee".
            validationItems.Add(New ValidationItem("Fee Item name already exists. Please enter another name.", ErrorSeverity.Blocking))
        End If

        Dim result = DialogResult.OK
        If validationItems.Any() Then
            Dim validationForm As New MiscellaneousDialogs.DisplayValidationResultsForm(validationItems)
            ' Only an OK from the results form lets this dialog close, and the item's fields stay
            ' written either way.
            result = validationForm.ShowDialog(Me)
        End If

        ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
        If result = DialogResult.OK Then DialogResult = DialogResult.OK
    End Sub

    Private Sub TextBox_Enter(sender As Object, e As System.EventArgs) Handles TextBoxName.Enter, TextBoxFormula.Enter
        ' SelectAll is deferred with BeginInvoke so that it runs after the focus change finishes.
        ' This keeps a mouse click that gave the box focus from placing the caret and wiping out
        ' the selection.
        BeginInvoke(
        New Action(Sub()
                       ' The cast holds because only the name and formula text boxes are wired to
                       ' this handler.
                       CType(sender, TextBox).SelectAll()
                   End Sub))
    End Sub
End Class
End Namespace
