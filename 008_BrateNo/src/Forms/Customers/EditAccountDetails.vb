Imports DevExpress.XtraEditors.Mask
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Core
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Services

Namespace BrateNo.Forms.Customers
Public Class EditAccountDetails

#Region "fields"

    ''' <summary>
    '''     The _account
    ''' </summary>
    Private ReadOnly _account As BrateNo.Common.POCO.Account

    ''' <summary>
    '''     The _original account
    ''' </summary>
    Private ReadOnly _originalAccount As BrateNo.Common.POCO.Account

    ''' <summary>
    '''     The _is new
    ''' </summary>
    Private ReadOnly _isNew As Boolean

#End Region

#Region "constructors"

    ''' <summary>
    ''' Initializes a new instance of the <see cref="EditAccountDetails" /> class.
    ''' </summary>
    Public Sub New(isNew As Boolean, account As BrateNo.Common.POCO.Account)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _account = account
        ' Snapshot of the caller's account, taken before any edit. Cancel copies these fields back
        ' because OK writes into the same object the caller passed in.
        _originalAccount = New BrateNo.Common.POCO.Account()
        _originalAccount.Name = _account.Name
        _originalAccount.AccountId = _account.AccountId
        _originalAccount.AccountNumber = _account.AccountNumber
        _originalAccount.AccountTypeName = _account.AccountTypeName
        _originalAccount.Active = _account.Active
        _originalAccount.RevenueAccountType = _account.RevenueAccountType
        _originalAccount.SortOrder = _account.SortOrder
        _originalAccount.AccountGroupId = _account.AccountGroupId
        _originalAccount.AccountGroupName = _account.AccountGroupName
        _isNew = isNew
        If isNew Then
            Text = "Add Account"
        Else
            Text = "Edit Account"
        End If
        _LoadFields()
    End Sub

#End Region

#Region "methods"

    ''' <summary>
    ''' Loads the type of the account.
    ''' </summary>
    Private Sub _LoadAccountTypes()
        ComboBoxAccountType.Items.Clear()
        ComboBoxAccountType.DisplayMember = "DisplayText"
        ComboBoxAccountType.ValueMember = "Value"

        ' Item order must match _LoadFields: value 1 is index 0 and value 2 is index 1.
        ComboBoxAccountType.Items.Add(New StandardComboBoxItem(1, "Revenue"))
        ComboBoxAccountType.Items.Add(New StandardComboBoxItem(2, "Receivable"))
    End Sub

    Private Sub _LoadAccountGroups()
        ComboBoxAccountGroup.Items.Clear()

        Dim accountGroupServ As New AccountService(modMain.SqlConnectionString)

        Dim accountGroups As List(Of StandardComboBoxItem) = accountGroupServ.GetAccountGroupsForSelection(True)
        ComboBoxAccountGroup.DataSource = accountGroups
        ComboBoxAccountGroup.DisplayMember = "DisplayText"
        ComboBoxAccountGroup.ValueMember = "Value"
    End Sub

    ''' <summary>
    '''     Loads the fields.
    ''' </summary>
    Private Sub _LoadFields()
        ' Both lists must be filled before the selections below are set. Otherwise SelectedIndex
        ' and SelectedValue have no items to match.
        _LoadAccountTypes()
        _LoadAccountGroups()
        TextBoxAccountNumber.Text = _account.AccountNumber
        TextBoxAccountName.Text = _account.Name
        ' New accounts start with an empty sort order rather than the account's value.
        If Not _isNew Then
            TextEditSortOrder.EditValue = _account.SortOrder
        End If
        If _account.RevenueAccountType = BrateNo.Common.Enums.RevenueAccountTypes.Revenue Then
            ComboBoxAccountType.SelectedIndex = 0
        ElseIf _account.RevenueAccountType = BrateNo.Common.Enums.RevenueAccountTypes.Receivable Then
            ComboBoxAccountType.SelectedIndex = 1
        End If

        If _account.AccountGroupId.HasValue Then
            ComboBoxAccountGroup.SelectedValue = _account.AccountGroupId.Value
        Else
            ComboBoxAccountGroup.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    '''     Handles the Click event of the ButtonCancel control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' OK may already have written form values into the account before the user declined to
        ' save. Restoring here undoes them so the caller sees the values it passed in.
        _account.Name = _originalAccount.Name
        _account.AccountId = _originalAccount.AccountId
        _account.AccountNumber = _originalAccount.AccountNumber
        _account.AccountTypeName = _originalAccount.AccountTypeName
        _account.Active = _originalAccount.Active
        _account.RevenueAccountType = _originalAccount.RevenueAccountType
        _account.SortOrder = _originalAccount.SortOrder
        _account.AccountGroupId = _originalAccount.AccountGroupId
        _account.AccountGroupName = _originalAccount.AccountGroupName
    End Sub

    ''' <summary>
    '''     Handles the Click event of the ButtonOk control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click
        _account.Name = TextBoxAccountName.Text.Trim()
        _account.AccountNumber = TextBoxAccountNumber.Text.Trim()
        ' The sort order mask allows an empty value, which is stored as 0.
        _account.SortOrder = If(IsNumeric(Me.TextEditSortOrder.EditValue), CInt(Me.TextEditSortOrder.EditValue), 0)
        _account.AccountTypeName = ComboBoxAccountType.Text
        ' The first group entry means no group and is stored as Nothing. This matches _LoadFields,
        ' which selects index 0 when AccountGroupId is empty.
        _account.AccountGroupId = If(ComboBoxAccountGroup.SelectedIndex = 0, CType(Nothing, Integer?), ComboBoxAccountGroup.SelectedValue)
        _account.AccountGroupName = ComboBoxAccountGroup.Text

        ' No type is selected when the account's RevenueAccountType was neither Revenue nor
        ' Receivable. In that case None is stored.
        If ComboBoxAccountType.SelectedItem IsNot Nothing Then
            _account.RevenueAccountType = CType(CType(ComboBoxAccountType.SelectedItem, StandardComboBoxItem).Value, BrateNo.Common.Enums.RevenueAccountTypes)
        Else
            _account.RevenueAccountType = BrateNo.Common.Enums.RevenueAccountTypes.None
        End If
        Dim accountServ As New AccountService(modMain.SqlConnectionString)

        ' The save with True returns validation items. Only when the user accepts them on the
        ' results form is the save repeated with False.
        Dim validationResults As List(Of ValidationItem) = accountServ.SaveAccount(_account, True)

        If validationResults.Any() Then
            Dim resultForm As New DisplayValidationResultsForm(validationResults)
            Dim dialogRes As Windows.Forms.DialogResult = resultForm.ShowDialog(Me)

            'if user wants to save despite warnings
            ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
            If dialogRes = System.Windows.Forms.DialogResult.OK Then
                accountServ.SaveAccount(_account, False)
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Handles the Enter event of the TextBoxAccountName control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub TextBoxAccountName_Enter(sender As Object, e As EventArgs) Handles TextBoxAccountName.Enter
        ' SelectAll is deferred until focus handling finishes. A mouse click that gave the focus
        ' would otherwise clear the selection.
        Me.BeginInvoke(New Action(Sub()
                                      CType(sender, TextBox).SelectAll()
                                  End Sub))
    End Sub

    ''' <summary>
    ''' Handles the Enter event of the TextBoxAccountNumber control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub TextBoxAccountNumber_Enter(sender As Object, e As EventArgs) Handles TextBoxAccountNumber.Enter
        Me.BeginInvoke(New Action(Sub()
                                      CType(sender, TextBox).SelectAll()
                                  End Sub))
    End Sub

    ''' <summary>
    ''' Handles the Enter event of the TextEditSortOrder control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs"/> instance containing the event data.</param>
    Private Sub TextEditSortOrder_Enter(sender As Object, e As EventArgs) Handles TextEditSortOrder.Enter
        Me.BeginInvoke(New Action(Sub()
                                      CType(sender, DevExpress.XtraEditors.TextEdit).SelectAll()
                                  End Sub))
    End Sub

#End Region

End Class
End Namespace
