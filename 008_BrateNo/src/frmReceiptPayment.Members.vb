Namespace BrateNo
Partial Public Class frmReceiptPayment

    Public Sub New()
        InitializeComponent()
        _paymentsTable = New DataTable
        _controlStateSerialization = New ControlStateSerialization
    End Sub

    ''' <summary>
    ''' Fills the lists, then the customer, return-to and payments from the receipt being paid:
    ''' the code-built receipt (MyReceipt) or the receipt form that owns the dialog.
    ''' </summary>
    Private Sub frmReceiptPayment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _formLoading = True
        _InitTables()
        _LoadStates()
        GroupBindingSource.DataSource = Group.GetGroups(True)
        _controlStateSerialization.AddControl(comboGroups)
        Dim controlState As String = AppOptions.GetOptionByUser("receipt_payment_state", CurrentUser.UserID)
        If controlState <> "" Then _controlStateSerialization.SetState(controlState)
        _LoadCustomers()

        If MyReceipt IsNot Nothing Then
            _LoadPaymentsFromReceipt()
        ElseIf TypeOf Owner Is frmReceipt Then
            _LoadPaymentsFromReceipt(DirectCast(Owner, frmReceipt))
        End If

        lblCharges.Text = Format(ReceiptTotal, "Currency")
        _LoadPaymentTypes()
        _CalcProof()
        _UpdatePaymentButtons()
        _formLoading = False
    End Sub

    ''' <summary>
    ''' The owner receipt's customer and the payments it holds; its change rows are left out, as
    ''' change is worked out again here.
    ''' </summary>
    Private Overloads Sub _LoadPaymentsFromReceipt(ByVal receiptForm As frmReceipt)
        Dim rowCount As Integer = 0
        If Not String.IsNullOrEmpty(receiptForm.ciCustomer.CustomerID) AndAlso Val(receiptForm.ciCustomer.CustomerID) > 0 Then
            _DetermineAndSetSelectedCustomer(receiptForm.ciCustomer)
        ElseIf Not String.IsNullOrEmpty(receiptForm.ciCustomer.Name) Then
            With receiptForm.ciCustomer
                _LoadNewCustomerIntoFields(.Name, .Address1, .Address2, .City, .State, .Zip, .Email)
            End With
        End If

        _paymentsTable.Rows.Clear()
        For Each row As DataRow In receiptForm.dtPayments.Rows
            If row.RowState = DataRowState.Deleted OrElse Val(row("Amount") & "") <= 0 Then Continue For
            rowCount += 1
            _paymentsTable.Rows.Add(rowCount, DBNull.Value, row("PaymentType"), row("Amount"), row("Reference"))
        Next
        ChangeType = receiptForm.sChangeType
    End Sub

    ''' <summary>
    ''' Selects the listed customer of the id; one no longer listed is shown as typed in.
    ''' </summary>
    Private Sub _DetermineAndSetSelectedCustomer(ByVal customerInfo As EnumsAndStructs.CustomerInfo)
        Dim customers = TryCast(cboName.DataSource, List(Of Common.POCO.Customer))
        Dim found As Common.POCO.Customer = Nothing
        If customers IsNot Nothing Then found = customers.FirstOrDefault(Function(c) c.CustomerId = Val(customerInfo.CustomerID & ""))
        If found Is Nothing Then
            With customerInfo
                _LoadNewCustomerIntoFields(.Name, .Address1, .Address2, .City, .State, .Zip, .Email)
            End With
        Else
            _settingCustomer = True
            cboName.SelectedItem = found
            _settingCustomer = False
            _SetSelectedCustomer()
        End If
    End Sub

    ''' <summary>
    ''' A customer not in the customer list: the name as typed and the address given.
    ''' </summary>
    Private Sub _LoadNewCustomerIntoFields(ByVal name As String, ByVal address1 As String, ByVal address2 As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal email As String)
        _settingCustomer = True
        cboName.SelectedItem = Nothing
        cboName.Text = name
        TextBoxCustomerAddress1.Text = address1
        TextBoxCustomerAddress2.Text = address2
        TextBoxCustomerCity.Text = city
        ComboBoxCustomerState.Text = state
        TextBoxCustomerZip.Text = zip
        TextBoxCustomerEmailAddress.Text = email
        _settingCustomer = False
        CustomerID = 0
        CustomerName = name
        _isInCustomerTable = False
        _isChargeCustomer = False
        _SyncReturnTo()
    End Sub

    ''' <summary>
    ''' Takes the customer picked in the name list (its address, email and whether it may charge
    ''' on account), or the name typed when none is picked.
    ''' </summary>
    Private Sub _SetSelectedCustomer()
        Dim selected = TryCast(cboName.SelectedItem, Common.POCO.Customer)
        If selected Is Nothing Then
            CustomerID = 0
            CustomerName = cboName.Text
            _isInCustomerTable = False
            _isChargeCustomer = False
        Else
            CustomerID = selected.CustomerId
            CustomerName = selected.Name
            _isInCustomerTable = True
            _settingCustomer = True
            _LoadCustomerAddress(selected.CustomerId)
            _settingCustomer = False
            _SyncReturnTo(Nothing, selected)
        End If
        If Not _isChargeCustomer Then _RemoveOnAccounts()
        _LoadPaymentTypes()
    End Sub

    Private Sub cboName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboName.SelectionChangeCommitted
        If Not _settingCustomer Then _SetSelectedCustomer()
    End Sub

    Private Sub cboName_TextChanged(sender As Object, e As EventArgs) Handles cboName.TextChanged
        If _settingCustomer OrElse _formLoading Then Return
        If cboName.SelectedItem Is Nothing Then
            CustomerID = 0
            CustomerName = cboName.Text
            _SyncReturnTo()
        End If
    End Sub

    ''' <summary>
    ''' Adds the customer typed in to the customer lookup (the customer details window, filled
    ''' with what was typed) and picks the customer added.
    ''' </summary>
    Private Sub btnAddCustomer_Click(sender As Object, e As EventArgs) Handles btnAddCustomer.Click
        Using details As New Forms.Customers.CustomerDetailsForm With {.AddCustomer = True, .CustomerName = cboName.Text, .CustomerAddress1 = TextBoxCustomerAddress1.Text,
                .CustomerAddress2 = TextBoxCustomerAddress2.Text, .CustomerCity = TextBoxCustomerCity.Text, .CustomerState = ComboBoxCustomerState.Text,
                .CustomerZip = TextBoxCustomerZip.Text, .CustomerEmail = TextBoxCustomerEmailAddress.Text}
            If details.ShowDialog(Me) = DialogResult.OK Then
                _LoadCustomers()
                _DetermineAndSetSelectedCustomer(New EnumsAndStructs.CustomerInfo With {.CustomerID = details.CustomerId.ToString(), .Name = details.CustomerName})
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Deleting over the return name (Back, Delete) must not pick the customer the text still begins.
    ''' </summary>
    Private Sub ReturnNameComboBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ReturnNameComboBox.KeyDown
        _returnDeletePressed = (e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete)
    End Sub

    ''' <summary>A return-to customer picked from the list brings its address.</summary>
    Private Sub ReturnNameComboBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles ReturnNameComboBox.SelectedValueChanged
        Dim selected = TryCast(ReturnNameComboBox.SelectedItem, Common.POCO.Customer)
        If _settingReturnTo OrElse _formLoading OrElse _returnDeletePressed OrElse selected Is Nothing Then Return
        _settingReturnTo = True
        ReturnToName = selected.Name
        txtReturnAdd1.Text = selected.AddressLine1 & ""
        txtReturnAdd2.Text = selected.AddressLine2 & ""
        txtReturnCity.Text = selected.City & ""
        cboReturnState.Text = selected.State & ""
        txtReturnZip.Text = selected.Zip & ""
        _settingReturnTo = False
    End Sub

    ''' <summary>The return name typed is kept when the customer lists are loaded again (group filter).</summary>
    Private Sub ReturnNameComboBox_TextChanged(sender As Object, e As EventArgs) Handles ReturnNameComboBox.TextChanged
        If _settingReturnTo OrElse _formLoading Then Return
        ReturnToName = ReturnNameComboBox.Text
    End Sub

    Private Sub _SaveState()
        AppOptions.SetOptionByUser("receipt_payment_state", CurrentUser.UserID, _controlStateSerialization.GetState(), Nothing)
    End Sub

End Class
End Namespace
