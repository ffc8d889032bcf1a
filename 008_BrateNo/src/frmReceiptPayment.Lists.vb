' Fills the customer, return-to, state and payment-type lists of the receipt payment form and
' loads an existing receipt's customer, memo and payments into the form. _InitTables builds the
' payments grid's columns, and _LoadPaymentsFromReceipt and _LoadPaymentTypes then read those
' columns by name and by position. _LoadCustomers reads the public Customer and ReturnTo
' properties, rebinds both name combos to a fresh customer list, and writes those values back
' while _settingCustomer and _settingReturnTo are raised. The payment-type lookups set the
' reference labels and the _isReferenceRequired and _isRefundRefRequired flags, and
' _isChargeCustomer decides whether on-account types are offered.
Namespace BrateNo
Partial Public Class frmReceiptPayment
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' _LoadCustomers writes these back into the customer name, address, state and zip fields after
    ''' it rebinds the name combo.
    ''' </summary>
    Public Property CustomerName As String
    Public Property CustomerAddress1 As String
    Public Property CustomerAddress2 As String
    Public Property CustomerCity As String
    Public Property CustomerState As String
    Public Property CustomerZip As String
    Public Property CustomerID As Integer
    ''' <summary>
    ''' _LoadCustomers writes these back into the return-to fields after it rebinds
    ''' ReturnNameComboBox.
    ''' </summary>
    Public Property ReturnToName As String
    Public Property ReturnToAddress1 As String
    Public Property ReturnToAddress2 As String
    Public Property ReturnToCity As String
    Public Property ReturnToState As String
    Public Property ReturnToZip As String
    ''' <summary>
    ''' _LoadCustomers reads this and assigns it back unchanged.
    ''' </summary>
    Public Property PrintLabelsInBatch As Boolean

    ''' <summary>
    ''' Matches an active customer on name and all five address fields exactly, and returns its
    ''' CustomerID. It returns Nothing when no row matches, and SingleOrDefault throws if more than
    ''' one active row matches. The data context is disposed when the query finishes.
    ''' </summary>
    Private Function _LookupCustomer(customerName As String, customerAddressLine1 As String, customerAddressLine2 As String, customerCity As String, customerState As String, customerZip As String) As Integer?
        Using DB As New ServerDataDC
            Return (From customer In DB.Customers
                    Where customer.Name = customerName AndAlso
                          customer.Address1 = customerAddressLine1 AndAlso
                          customer.Address2 = customerAddressLine2 AndAlso
                          customer.City = customerCity AndAlso
                          customer.State = customerState AndAlso
                          customer.Zip = customerZip AndAlso customer.Active = True).Select(Function(customer) customer.CustomerID).SingleOrDefault()
        End Using
    End Function

    ''' <summary>
    ''' Copies MyReceipt into the customer and return-to fields, the memo and the payments grid.
    ''' ReceiptTotal and Change are added to rather than assigned, so any value they already hold is
    ''' kept.
    ''' </summary>
    Private Overloads Sub _LoadPaymentsFromReceipt()
        Dim rowCount As Integer = 0
        ' If Owner is Nothing, the ?. yields Nothing and GetValueOrDefault gives a default
        ' CustomerInfo whose CustomerID is Nothing, so the receipt's own customer is loaded. An
        ' Owner of any other type makes DirectCast throw.
        Dim ciCustomer As EnumsAndStructs.CustomerInfo = (DirectCast(Owner, frmReceipt)?.ciCustomer).GetValueOrDefault()
        'Whether the receipt is freeholder or not the returnTo and customer is same.
        If MyReceipt.ReturnTo.Name = MyReceipt.Customer.Name And MyReceipt.OverrideSameAsCustomer = False Then
            chkSameAsCustomer.Checked = True
        Else
            chkSameAsCustomer.Checked = False
        End If
        ' A known customer ID goes through the customer-selection path. Otherwise the receipt's
        ' customer, including email, is loaded as a new customer.
        If ciCustomer.CustomerID IsNot Nothing Then
            _DetermineAndSetSelectedCustomer(ciCustomer)
        Else
            With MyReceipt.Customer
                _LoadNewCustomerIntoFields(.Name, .Address1, .Address2, .City, .State, .Zip, .Email)
            End With
        End If
        ' The flag stays raised while the name combo and the address fields are rewritten, and it
        ' is cleared once both branches are done.
        _settingCustomer = True
        ' For public printing only the name is set here, and the customer is resolved from it.
        ' Payment types are then reloaded, because their on-account entries depend on
        ' _isChargeCustomer.
        If Me.ReceiptSource = Automation.Receipts.ReceiptSources.PublicPrinting Then
            cboName.SelectedItem = Nothing
            cboName.Text = MyReceipt.Customer.Name
            _SetSelectedCustomer()
            _LoadPaymentTypes()
        Else
            ' Writes the receipt's stored customer and return-to values over whatever the earlier
            ' customer load put in the fields.
            cboName.SelectedItem = Nothing
            cboName.Text = MyReceipt.Customer.Name
            TextBoxCustomerAddress1.Text = MyReceipt.Customer.Address1
            TextBoxCustomerAddress2.Text = MyReceipt.Customer.Address2
            TextBoxCustomerCity.Text = MyReceipt.Customer.City
            ComboBoxCustomerState.Text = MyReceipt.Customer.State
            TextBoxCustomerZip.Text = MyReceipt.Customer.Zip

            ReturnNameComboBox.SelectedItem = Nothing
            ReturnNameComboBox.Text = MyReceipt.ReturnTo.Name
            txtReturnAdd1.Text = MyReceipt.ReturnTo.Address1
            txtReturnAdd2.Text = MyReceipt.ReturnTo.Address2
            txtReturnCity.Text = MyReceipt.ReturnTo.City
            cboReturnState.Text = MyReceipt.ReturnTo.State
            txtReturnZip.Text = MyReceipt.ReturnTo.Zip
        End If
        _settingCustomer = False


        MemoTextBox.Text = MyReceipt.Memo

        _paymentsTable.Rows.Clear()
        For Each pay In MyReceipt.Payments
            Dim nRow As DataRow = _paymentsTable.NewRow
            rowCount += 1

            ' PaymentID is the payment's 1-based position in MyReceipt.Payments, not a stored ID.
            ' Three payments get 1, 2 and 3.
            nRow("PaymentID") = rowCount
            nRow("PaymentTypeID") = pay.PaymentTypeID
            nRow("PaymentType") = pay.PaymentType
            nRow("Amount") = pay.Amount
            nRow("Reference") = pay.Reference

            _paymentsTable.Rows.Add(nRow)
        Next
        ugPayments.DataSource = _paymentsTable

        For Each item In MyReceipt.Items
            ReceiptTotal += item.Amount
        Next
        For Each refund In MyReceipt.Refunds
            Change += refund.Amount
        Next

    End Sub

    ''' <summary>
    ''' Must run before the load methods, because _LoadPaymentTypes reads column index 1 as the
    ''' payment type ID. Calling it a second time would throw, since the column names already exist.
    ''' Only Amount is typed Decimal, and the other columns take the DataColumn default of String.
    ''' </summary>
    Private Sub _InitTables()
        With _paymentsTable
            .Columns.Add("PaymentID")
            .Columns.Add("PaymentTypeID")
            .Columns.Add("PaymentType")
            .Columns.Add("Amount", GetType(Decimal))
            .Columns.Add("Reference")
        End With
        ' The grid's band columns exist only after the table is bound, so the layout settings
        ' below come after this line.
        ugPayments.DataSource = _paymentsTable

        With ugPayments.DisplayLayout.Bands(0)
            .Columns("PaymentID").Hidden = True
            .Columns("PaymentTypeID").Hidden = True
            .Columns("PaymentType").Width = 130
            .Columns("Reference").Width = 140
            ' "c" shows Amount as currency in the current culture.
            .Columns("Amount").Format = "c"
        End With
    End Sub

    ''' <summary>
    ''' Saves the public properties first, and after rebinding writes them back into the fields, so
    ''' the fields end up holding those values.
    ''' </summary>
    Private Sub _LoadCustomers()
        Dim currentName As String = CustomerName
        Dim currentAddress1 As String = CustomerAddress1
        Dim currentAddress2 As String = CustomerAddress2
        Dim currentCity As String = CustomerCity
        Dim currentState As String = CustomerState
        Dim currentZip As String = CustomerZip
        Dim currentPrintLabelsInBatch As Boolean = PrintLabelsInBatch
        Dim currentReceiptReturnToName As String = ReturnToName
        Dim currentReturnToAddress1 As String = ReturnToAddress1
        Dim currentReturnToAddress2 As String = ReturnToAddress2
        Dim currentReturnToCity As String = ReturnToCity
        Dim currentReturnToState As String = ReturnToState
        Dim currentReturnToZip As String = ReturnToZip

        _settingReturnTo = True
        _settingCustomer = True
        Dim customerService As New Services.CustomerService(modMain.SqlConnectionString)

        Dim customerCriteria As New BrateNo.Common.Criteria.CustomerCriteria
        customerCriteria.IncludeInactiveCustomers = False
        ' Index 0 in the group list means no filter. Only a later group limits the customers
        ' returned.
        If comboGroups.SelectedValue IsNot Nothing And comboGroups.SelectedIndex > 0 Then
            customerCriteria.CustomerGroupFilter = DirectCast(comboGroups.SelectedValue, Integer?)
        End If
        Dim customers = customerService.GetCustomers(customerCriteria)

        ' Each combo gets its own ToList copy. Two combos bound to the same list would share one
        ' currency position and select in step.
        cboName.DataSource = customers.ToList()
        cboName.DisplayMember = "BindingName"
        cboName.SelectedItem = Nothing
        cboName.Text = currentName
        ' In VB a Nothing name also equals "", so an unset CustomerName clears both flags too.
        If currentName = "" Then
            _isChargeCustomer = False   ' Enable pre-payment message
            _isInCustomerTable = False  ' Enable customer add
        End If
        TextBoxCustomerAddress1.Text = currentAddress1
        TextBoxCustomerAddress2.Text = currentAddress2
        TextBoxCustomerCity.Text = currentCity
        ComboBoxCustomerState.Text = currentState
        TextBoxCustomerZip.Text = currentZip
        PrintLabelsInBatch = currentPrintLabelsInBatch

        ReturnNameComboBox.DataSource = customers.ToList()
        ReturnNameComboBox.DisplayMember = "BindingName"
        ReturnNameComboBox.SelectedItem = Nothing
        ReturnNameComboBox.Text = currentReceiptReturnToName
        txtReturnAdd1.Text = currentReturnToAddress1
        txtReturnAdd2.Text = currentReturnToAddress2
        txtReturnCity.Text = currentReturnToCity
        cboReturnState.Text = currentReturnToState
        txtReturnZip.Text = currentReturnToZip

        _settingReturnTo = False
        _settingCustomer = False
    End Sub

    ''' <summary>
    ''' Changing the group rebuilds both name combos and keeps the typed customer and return-to
    ''' values.
    ''' </summary>
    Private Sub comboGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboGroups.SelectedIndexChanged
        _LoadCustomers()
    End Sub

    ''' <summary>
    ''' Rebuilds the payment and refund type combos from PaymentTypes and picks their defaults.
    ''' </summary>
    Private Sub _LoadPaymentTypes()

        Dim DBCon As New OleDb.OleDbConnection
        Dim DBCmd As New OleDb.OleDbCommand
        Dim SQLreader As OleDb.OleDbDataReader
        Dim SQLstring As String = "SELECT * FROM PaymentTypes"

        cboPaymentType.Items.Clear()
        cboPaymentType.Text = ""

        cboRefundType.Items.Clear()
        cboRefundType.Text = ""

        ' An e-recorded receipt that already has payments is limited to the type of its first
        ' payment, read from column 1 (PaymentTypeID).
        If IsERecordedReceipt AndAlso _paymentsTable.Rows.Count > 0 Then
            SQLstring += " WHERE PaymentTypeId = ?"
            DBCmd.Parameters.AddWithValue("PaymentTypeId", CInt(_paymentsTable.Rows(0)(1)))
        End If

        DBCon.ConnectionString = modMain.DBConStr
        DBCon.Open()
        DBCmd.CommandText = SQLstring
        DBCmd.Connection = DBCon
        SQLreader = DBCmd.ExecuteReader

        cboPaymentType.DisplayMember = "Name"
        cboPaymentType.ValueMember = "Value"

        While SQLreader.Read
            ' On-account types are offered only to charge customers and never as refund types.
            If SQLreader("OnAccount") = True Then
                If _isChargeCustomer Then cboPaymentType.Items.Add(New NameValuePair(SQLreader("Name"), SQLreader("PaymentTypeID"))) ' Only permit OnAccount payment for customers in customer table
            Else
                cboPaymentType.Items.Add(New NameValuePair(SQLreader("Name"), SQLreader("PaymentTypeID")))
                If SQLreader("Refund") = True Then cboRefundType.Items.Add(New NameValuePair(SQLreader("Name"), SQLreader("PaymentTypeID")))
            End If
            ' The default depends on the customer: ChargeDefault applies for charge customers and
            ' NonChargeDefault for the rest. Setting Text selects the matching item.
            If SQLreader("ChargeDefault") = True And _isChargeCustomer = True Then
                If Not cboPaymentType.Text = SQLreader("Name") Then cboPaymentType.Text = SQLreader("Name")
            End If
            If SQLreader("NonChargeDefault") = True And _isChargeCustomer = False Then
                If Not cboPaymentType.Text = SQLreader("Name") Then cboPaymentType.Text = SQLreader("Name")
            End If
            If SQLreader("DefaultRefund") = True Then
                If Not cboRefundType.Text = SQLreader("Name") Then cboRefundType.Text = SQLreader("Name")
            End If
        End While
        ' For e-recorded receipts, or when no default matched, the first listed type is selected.
        If (IsERecordedReceipt = True Or cboPaymentType.SelectedIndex = -1) AndAlso (cboPaymentType.DataSource IsNot Nothing Or cboPaymentType.Items.Count > 0) Then
            cboPaymentType.SelectedIndex = 0
        End If

        SQLreader.Close()
        DBCmd.Dispose()
        DBCon.Close()
        DBCon.Dispose()

        cboRefundType.DisplayMember = "Name"
        cboRefundType.ValueMember = "PaymentTypeID"

        ' If the filtered query found no type, a single entry named after the first payment's type
        ' is added to both combos with value 0 and selected.
        If IsERecordedReceipt AndAlso cboPaymentType.Items.Count = 0 Then
            Dim ptName As Object = _paymentsTable.Rows(0)("PaymentType")
            cboPaymentType.Items.Add(New NameValuePair(ptName, 0))
            cboRefundType.Items.Add(New NameValuePair(ptName, 0))
            cboPaymentType.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Both state combos get each abbreviation in alphabetical order. Appending "" turns a DBNull
    ''' abbreviation into an empty string.
    ''' </summary>
    Private Sub _LoadStates()
        Dim DBCon As New OleDb.OleDbConnection
        Dim DBCmd As New OleDb.OleDbCommand
        Dim SQLreader As OleDb.OleDbDataReader
        Dim SQLstring As String

        ComboBoxCustomerState.Items.Clear()

        DBCon.ConnectionString = modMain.DBConStr
        DBCon.Open()
        SQLstring = "SELECT * FROM States ORDER BY Abbreviation"
        DBCmd.Connection = DBCon
        DBCmd.CommandText = SQLstring
        SQLreader = DBCmd.ExecuteReader

        Do While SQLreader.Read
            ComboBoxCustomerState.Items.Add(SQLreader("Abbreviation") & "")
            cboReturnState.Items.Add(SQLreader("Abbreviation") & "")
        Loop
        SQLreader.Close()
        DBCmd.Dispose()
        DBCon.Close()
        DBCon.Dispose()
    End Sub

    Private Sub cboPaymentType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPaymentType.SelectedValueChanged

        _LookupPaymentType()

    End Sub

    ''' <summary>
    ''' Runs on every payment type change. It sets the reference label and whether a reference is
    ''' required, using the selected item's Value as the PaymentTypeID.
    ''' </summary>
    Private Sub _LookupPaymentType()
        Dim DBCon As New OleDb.OleDbConnection
        Dim DBCmd As New OleDb.OleDbCommand
        Dim SQLreader As OleDb.OleDbDataReader
        Dim SQLstring As String
        If cboPaymentType.Items.Count = 0 Then Exit Sub
        SQLstring = "SELECT * FROM PaymentTypes WHERE PaymentTypeID = ?"
        DBCmd.Parameters.AddWithValue("PaymentTypeID", CInt(cboPaymentType.SelectedItem.Value))

        DBCon.ConnectionString = modMain.DBConStr
        DBCon.Open()
        DBCmd.CommandText = SQLstring
        DBCmd.Connection = DBCon
        SQLreader = DBCmd.ExecuteReader
        ' The label goes back to the generic text first, so a type with a blank Reference does not
        ' keep the previous type's label.
        lblReference.Text = "Reference:"
        If SQLreader.Read Then
            If SQLreader("Reference") IsNot DBNull.Value AndAlso Not String.IsNullOrWhiteSpace(SQLreader("Reference")) Then lblReference.Text = SQLreader("Reference") & ":"
            ' When no row matches, _isReferenceRequired keeps its previous value.
            _isReferenceRequired = SQLreader("RefRequired")
        End If

        SQLreader.Close()
        DBCmd.Dispose()
        DBCon.Close()
        DBCon.Dispose()
    End Sub

    ''' <summary>
    ''' Finds the refund type by its displayed name, not by ID, so the first row with that name
    ''' decides the label and the required flag.
    ''' </summary>
    Private Sub _LookupRefundType()
        Dim DBCon As New OleDb.OleDbConnection
        Dim DBCmd As New OleDb.OleDbCommand
        Dim SQLreader As OleDb.OleDbDataReader
        Dim SQLstring As String
        If cboRefundType.Items.Count = 0 Then Exit Sub

        SQLstring = "SELECT * FROM PaymentTypes WHERE Name = ?"
        DBCmd.Parameters.AddWithValue("Name", cboRefundType.Text)
        DBCon.ConnectionString = modMain.DBConStr
        DBCon.Open()
        DBCmd.CommandText = SQLstring
        DBCmd.Connection = DBCon
        SQLreader = DBCmd.ExecuteReader
        If SQLreader.Read Then
            ' Appending "" makes DBNull and an empty Reference both fall back to the generic
            ' label.
            If SQLreader("Reference") & "" = "" Then
                lblRefundReference.Text = "Reference:"
            Else
                lblRefundReference.Text = SQLreader("Reference") & ":"
            End If
            _isRefundRefRequired = SQLreader("RefRequired")
        End If

        SQLreader.Close()
        DBCmd.Dispose()
        DBCon.Close()
        DBCon.Dispose()
    End Sub

End Class
End Namespace
