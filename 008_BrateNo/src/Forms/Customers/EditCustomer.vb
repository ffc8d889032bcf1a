' A dialog that adds or edits one customer. The constructor snapshots the customer it is given,
' fills the controls from it and builds a checked list of groups, with _isLoading raised so the
' account-type handler ignores those setup changes. While the dialog is open, checking a group
' edits the customer's group list directly; the other fields are read from the controls only when
' OK is pressed. OK writes the controls into the customer, saves it through the customer service
' with a validation pass, then syncs group membership against the snapshot and publishes a
' customer-updated event. Cancel copies every snapshot field back onto the same customer object
' the caller passed in.
Imports BrateNo.Controls.Core
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Forms.MiscellaneousDialogs

Namespace BrateNo.Forms.Customers
Public Class EditCustomer
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' The caller's object, edited in place; Cancel and OK both write to it, so the caller sees the
    ''' outcome through its own reference.
    ''' </summary>
    Private ReadOnly _customer As Common.POCO.Customer
    ''' <summary>
    ''' Snapshot taken in the constructor before any control is filled; it is the baseline for
    ''' Cancel and for the group diff in _UpdateCustomerGroups.
    ''' </summary>
    Private ReadOnly _originalCustomer As Common.POCO.Customer
    Private ReadOnly _isNew As Boolean
    ''' <summary>
    ''' Balance shown read-only; a non-zero value locks the Active checkbox and a positive one
    ''' blocks switching an existing customer to cash.
    ''' </summary>
    Private ReadOnly _customerBalance As Decimal
    ''' <summary>
    ''' True only while the constructor fills controls, so the account-type handler doesn't warn or
    ''' revert on the selection made by code.
    ''' </summary>
    Private ReadOnly _isLoading As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' _isLoading must be raised before _LoadComboboxes, because binding and setting the
    ''' account-type combo already raise SelectedValueChanged.
    ''' </summary>
    Public Sub New(ByVal initializationInfo As InitializationInfo.EditCustomerInitializationInfo)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        If initializationInfo.IsNew Then
            Text = "Add Customer"
        Else
            Text = "Edit Customer"
        End If

        ' Restricts the limit box to whole numbers, which ButtonOK_Click relies on when it
        ' converts the text with CInt.
        TextBoxChargeLimit.OnlyAllowIntegers = True

        _isNew = initializationInfo.IsNew
        _customer = initializationInfo.Customer
        _customerBalance = initializationInfo.CustomerBalance

        'Create the saved state object.
        _originalCustomer = New Common.POCO.Customer
        ' A fresh list copies the group ids; sharing the customer's list would let
        ' ListViewGroups_ItemCheck change the snapshot too, and the group diff would then find
        ' nothing to add or delete.
        _originalCustomer.CustomerGroups = New List(Of Integer)
        _originalCustomer.CustomerGroups.AddRange(_customer.CustomerGroups)
        _originalCustomer.AccountType = _customer.AccountType
        _originalCustomer.AddressLine1 = _customer.AddressLine1
        _originalCustomer.AddressLine2 = _customer.AddressLine2
        _originalCustomer.City = _customer.City
        _originalCustomer.Contact = _customer.Contact
        _originalCustomer.Credit = _customer.Credit
        _originalCustomer.Debit = _customer.Debit
        _originalCustomer.EMail = _customer.EMail
        _originalCustomer.EmailReceipts = _customer.EmailReceipts
        _originalCustomer.Fax = _customer.Fax
        _originalCustomer.IsActive = _customer.IsActive
        _originalCustomer.Limit = _customer.Limit
        _originalCustomer.Name = _customer.Name
        _originalCustomer.Notes = _customer.Notes
        _originalCustomer.Phone = _customer.Phone
        _originalCustomer.PrintReturnLabels = _customer.PrintReturnLabels
        _originalCustomer.State = _customer.State
        _originalCustomer.Zip = _customer.Zip
        _originalCustomer.CustomerType = _customer.CustomerType

        _isLoading = True

        _LoadComboboxes(initializationInfo.StateSelections)
        _LoadFieldValues()
        _SetFormState()
        _LoadGroups(initializationInfo.GroupSelections)

        _isLoading = False

    End Sub

    ''' <summary>
    ''' Values 1, 2 and 3 back Cash, Credit and Debit; ButtonOK_Click casts the selected value to
    ''' AccountTypes and the change handler compares it with EnumsAndStructs.AccountType, so these
    ''' numbers have to match those types.
    ''' </summary>
    Private Sub _LoadComboboxes(ByVal states As List(Of StandardComboBoxItem))

        ComboBoxState.DisplayMember = "DisplayText"
        ComboBoxState.ValueMember = "Value"
        ComboBoxState.DataSource = states

        Dim accountTypes As New List(Of StandardComboBoxItem)
        accountTypes.Add(New StandardComboBoxItem(1, "Cash"))
        accountTypes.Add(New StandardComboBoxItem(2, "Credit"))
        accountTypes.Add(New StandardComboBoxItem(3, "Debit"))
        ComboBoxAccountTypes.Items.Clear()
        ComboBoxAccountTypes.DisplayMember = "DisplayText"
        ComboBoxAccountTypes.ValueMember = "Value"
        ComboBoxAccountTypes.DataSource = accountTypes

    End Sub

    ''' <summary>
    ''' The account type is picked by display text from the Credit and Debit flags, not from
    ''' AccountType; with both flags false Cash is shown, and Credit wins if both are set.
    ''' </summary>
    Private Sub _LoadFieldValues()

        TextBoxBalance.Text = FormatCurrency(_customerBalance)

        TextBoxName.Text = _customer.Name
        TextBoxContact.Text = _customer.Contact
        TextBoxAddress1.Text = _customer.AddressLine1
        TextBoxAddress2.Text = _customer.AddressLine2
        TextBoxCity.Text = _customer.City
        ComboBoxState.Text = _customer.State
        TextBoxZip.Text = _customer.Zip
        TextBoxPhone.Text = _customer.Phone
        TextBoxFax.Text = _customer.Fax
        TextBoxEmail.Text = _customer.EMail
        TextBoxChargeLimit.Text = CStr(_customer.Limit)
        CheckBoxActive.Checked = _customer.IsActive
        TextBoxNotes.Text = _customer.Notes
        CheckBoxPrintReturnLabels.Checked = _customer.PrintReturnLabels
        CheckBoxEmailReceipts.Checked = _customer.EmailReceipts

        If _customer.Credit Then
            ComboBoxAccountTypes.Text = "Credit"
        ElseIf _customer.Debit Then
            ComboBoxAccountTypes.Text = "Debit"
        Else
            ComboBoxAccountTypes.Text = "Cash"
        End If

    End Sub

    ''' <summary>
    ''' Groups with a blank display text are skipped; each shown item keeps its group id in Tag,
    ''' which ListViewGroups_ItemCheck reads back.
    ''' </summary>
    Private Sub _LoadGroups(ByVal groups As List(Of StandardComboBoxItem))

        ListViewGroups.Items.Clear()
        ListViewGroups.BeginUpdate()

        For Each group In groups
            If Not String.IsNullOrWhiteSpace(group.DisplayText) Then
                Dim displayItem = New ListViewItem
                displayItem.Text = group.DisplayText
                displayItem.Tag = group.Value.Value

                If _customer.CustomerGroups.Contains(group.Value.Value) Then
                    displayItem.Checked = True
                End If

                ListViewGroups.Items.Add(displayItem)
            End If
        Next

        ListViewGroups.EndUpdate()

    End Sub

    ''' <summary>
    ''' A positive balance shows in green and a negative one in red; a zero balance keeps the
    ''' default color.
    ''' </summary>
    Private Sub _SetFormState()

        If _customerBalance > 0 Then
            TextBoxBalance.ForeColor = Color.FromArgb(255, 0, 192, 0)
        ElseIf _customerBalance < 0 Then
            TextBoxBalance.ForeColor = Color.FromArgb(255, 192, 0, 0)
        End If

        TextBoxBalance.Visible = True
        lblBalance.Visible = True

        'If the balance is not 0 then the customer should not be able to be inactivated.
        If _customerBalance <> 0 Then
            CheckBoxActive.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Compares the current group list with the snapshot: with a snapshot of {1, 2} and a current
    ''' list of {2, 3}, group 3 is added and group 1 deleted, while 2 needs no call. ButtonOK_Click
    ''' calls it only after a successful save.
    ''' </summary>
    Private Sub _UpdateCustomerGroups()

        Dim cService As New Services.CustomerService(SqlConnectionString)

        'Check for added groups.
        For Each groupId In _customer.CustomerGroups
            If Not _originalCustomer.CustomerGroups.Contains(groupId) Then
                cService.AddCustomerGroup(_customer.CustomerId, groupId)
            End If
        Next

        'Check for deleted groups.
        For Each groupId In _originalCustomer.CustomerGroups
            If Not _customer.CustomerGroups.Contains(groupId) Then
                cService.DeleteCustomerGroup(_customer.CustomerId, groupId)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fields are copied back onto the same object because the caller holds the _customer
    ''' reference; the group list is handed over by reference, so afterwards the customer shares the
    ''' snapshot's list.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click

        _customer.CustomerGroups = _originalCustomer.CustomerGroups
        _customer.AccountType = _originalCustomer.AccountType
        _customer.AddressLine1 = _originalCustomer.AddressLine1
        _customer.AddressLine2 = _originalCustomer.AddressLine2
        _customer.City = _originalCustomer.City
        _customer.Contact = _originalCustomer.Contact
        _customer.Credit = _originalCustomer.Credit
        _customer.Debit = _originalCustomer.Debit
        _customer.EMail = _originalCustomer.EMail
        _customer.EmailReceipts = _originalCustomer.EmailReceipts
        _customer.Fax = _originalCustomer.Fax
        _customer.IsActive = _originalCustomer.IsActive
        _customer.Limit = _originalCustomer.Limit
        _customer.Name = _originalCustomer.Name
        _customer.Notes = _originalCustomer.Notes
        _customer.Phone = _originalCustomer.Phone
        _customer.PrintReturnLabels = _originalCustomer.PrintReturnLabels
        _customer.State = _originalCustomer.State
        _customer.Zip = _originalCustomer.Zip
        _customer.CustomerType = _originalCustomer.CustomerType

    End Sub

    ''' <summary>
    ''' Only here are text, combo and checkbox values copied into the customer; group changes are
    ''' already in its list from ListViewGroups_ItemCheck.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click

        _customer.AccountType = CType(ComboBoxAccountTypes.SelectedValue, AccountTypes)
        _customer.AddressLine1 = TextBoxAddress1.Text
        _customer.AddressLine2 = TextBoxAddress2.Text
        _customer.City = TextBoxCity.Text
        _customer.Contact = TextBoxContact.Text
        _customer.Credit = (ComboBoxAccountTypes.Text = "Credit")
        _customer.Debit = (ComboBoxAccountTypes.Text = "Debit")
        _customer.EMail = TextBoxEmail.Text
        _customer.EmailReceipts = CheckBoxEmailReceipts.Checked
        _customer.Fax = TextBoxFax.Text
        _customer.IsActive = CheckBoxActive.Checked
        ' A blank limit becomes 0; otherwise the integer-only text is converted, so "250" gives
        ' 250.
        _customer.Limit = If(String.IsNullOrWhiteSpace(TextBoxChargeLimit.Text), 0, CInt(TextBoxChargeLimit.Text))
        _customer.Name = TextBoxName.Text
        _customer.Notes = TextBoxNotes.Text
        _customer.Phone = TextBoxPhone.Text
        _customer.PrintReturnLabels = CheckBoxPrintReturnLabels.Checked
        _customer.State = ComboBoxState.Text
        _customer.Zip = TextBoxZip.Text
        ' Each flag tests a different combo text, so at most one is true and this yields the name
        ' of the chosen type, or "Cash" when neither is set.
        _customer.CustomerType = If(_customer.Debit, "Debit", If(_customer.Credit, "Credit", "Cash"))

        Dim cService As New Services.CustomerService(SqlConnectionString)
        ' A customer without a selection name (a new one) is listed under the name typed.
        If String.IsNullOrWhiteSpace(_customer.SelectionName) Then _customer.SelectionName = cService.GetSelectionNameFromCustomerName(_customer.Name)
        ' An empty result closes the form at once; otherwise the items are shown, and a second
        ' call with False is made only if that dialog returns OK.
        Dim validationItems As List(Of ValidationItem) = cService.SaveCustomer(_customer, True)

        Dim successful As Boolean

        If validationItems.Any Then
            Dim displayValidationResults = New DisplayValidationResultsForm(validationItems)
            Dim displayValidationResult = displayValidationResults.ShowDialog(Me)

            ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
            If displayValidationResult = DialogResult.OK Then
                cService.SaveCustomer(_customer, False)
                DialogResult = Windows.Forms.DialogResult.OK
                successful = True
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.OK
            successful = True
        End If

        ' Groups are synced and the event published only when the form is closing with OK; if the
        ' validation dialog is declined, the groups checked in the list stay only on the in-memory
        ' customer.
        If successful Then

            _UpdateCustomerGroups()

            'Send a notification.
            AlbeTecModule.BrateNoEventAggregator.GetEvent(Of CustomerInformationUpdated)().Publish(_customer.CustomerId)

        End If

    End Sub

    ''' <summary>
    ''' The limit box is enabled only for Credit and Debit; for Cash it is greyed out.
    ''' </summary>
    Private Sub ComboBoxAccountTypes_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboBoxAccountTypes.SelectedValueChanged
        If ComboBoxAccountTypes.SelectedValue = EnumsAndStructs.AccountType.Credit OrElse
            ComboBoxAccountTypes.SelectedValue = EnumsAndStructs.AccountType.Debit Then
            TextBoxChargeLimit.Enabled = True
        Else
            TextBoxChargeLimit.Enabled = False
        End If

        ' Applies only to an existing customer after loading: picking Cash with a positive balance
        ' shows a message and puts the snapshot's account type back in the combo.
        If Not _isNew AndAlso Not _isLoading Then
            If ComboBoxAccountTypes.SelectedValue = EnumsAndStructs.AccountType.Cash Then
                If _customerBalance > 0 Then
                    MessageBox.Show("You cannot change to a cash account type unless there is a $0.00 balance.")
                    ComboBoxAccountTypes.SelectedValue = _customer.AccountType
                    ComboBoxAccountTypes.SelectedValue = _originalCustomer.AccountType
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts focus on the name field when the dialog opens.
    ''' </summary>
    Private Sub EditCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ActiveControl = TextBoxName

    End Sub

    ''' <summary>
    ''' Each change fires ListViewGroups_ItemCheck, so these links also update the customer's group
    ''' list.
    ''' </summary>
    Private Sub LinkLabelCheckAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelCheckAll.LinkClicked

        For Each displayItem As ListViewItem In ListViewGroups.Items
            displayItem.Checked = True
        Next

    End Sub

    Private Sub LinkLabelUncheckAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelUncheckAll.LinkClicked

        For Each displayItem As ListViewItem In ListViewGroups.Items
            displayItem.Checked = False
        Next

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the item's Checked state changes, so the new state comes from
    ''' e.NewValue, where Checked converts to True and Unchecked to False; the Contains checks keep
    ''' the list free of duplicates.
    ''' </summary>
    Private Sub ListViewGroups_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListViewGroups.ItemCheck

        Dim displayItem As ListViewItem = ListViewGroups.Items(e.Index)
        Dim addItem As Boolean = CBool(e.NewValue)
        Dim groupId = displayItem.Tag

        If addItem Then
            If Not _customer.CustomerGroups.Contains(CInt(groupId)) Then
                _customer.CustomerGroups.Add(CInt(groupId))
            End If
        Else
            If _customer.CustomerGroups.Contains(CInt(groupId)) Then
                _customer.CustomerGroups.Remove(CInt(groupId))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selecting inside Enter would be undone by the caret placement of a mouse click, so SelectAll
    ''' is queued with BeginInvoke to run after focus handling; the other Enter handlers below do
    ''' the same.
    ''' </summary>
    Private Sub TextBoxAddress1_Enter(sender As Object, e As EventArgs) Handles TextBoxAddress1.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxAddress2_Enter(sender As Object, e As EventArgs) Handles TextBoxAddress2.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxBalance_Enter(sender As Object, e As EventArgs) Handles TextBoxBalance.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxChargeLimit_Enter(sender As Object, e As EventArgs) Handles TextBoxChargeLimit.Enter
        ' The limit box is a BrateNoMoneyTextBox, so the sender is cast to that type rather than
        ' TextBox.
        BeginInvoke(New Action(Sub() DirectCast(sender, BrateNoMoneyTextBox).SelectAll()))
    End Sub

    Private Sub TextBoxCity_Enter(sender As Object, e As EventArgs) Handles TextBoxCity.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxContact_Enter(sender As Object, e As EventArgs) Handles TextBoxContact.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxEmail_Enter(sender As Object, e As EventArgs) Handles TextBoxEmail.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxFax_Enter(sender As Object, e As EventArgs) Handles TextBoxFax.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxName_Enter(sender As Object, e As EventArgs) Handles TextBoxName.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxNotes_Enter(sender As Object, e As EventArgs) Handles TextBoxNotes.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxPhone_Enter(sender As Object, e As EventArgs) Handles TextBoxPhone.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    Private Sub TextBoxZip_Enter(sender As Object, e As EventArgs) Handles TextBoxZip.Enter
        BeginInvoke(New Action(Sub() DirectCast(sender, TextBox).SelectAll()))
    End Sub

    ''' <summary>
    ''' The lookup runs only when the zip reaches five characters, the city is empty and no state
    ''' past the first entry is chosen, so a city or state already entered is never overwritten;
    ''' typing the fifth digit into a blank form fills both.
    ''' </summary>
    Private Sub TextBoxZip_TextChanged(sender As Object, e As EventArgs) Handles TextBoxZip.TextChanged

        If TextBoxZip.TextLength = 5 And TextBoxCity.Text = String.Empty And ComboBoxState.SelectedIndex <= 0 Then
            Dim cityState As EnumsAndStructs.CityState = GetCityStateFromZip(TextBoxZip.Text)
            TextBoxCity.Text = cityState.City
            ComboBoxState.Text = cityState.State
        End If

    End Sub

End Class
End Namespace
