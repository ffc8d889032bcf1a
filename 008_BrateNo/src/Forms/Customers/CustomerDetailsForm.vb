' Shows a dialog that creates a new customer or edits an existing one, including the customer's
' group memberships. A caller either calls LoadCustomer before showing the form, which sets edit
' mode so the Load handler skips its fresh setup, or shows it directly, optionally prefilled from
' the public Customer fields when AddCustomer is set. OK runs validation, then saves with an
' UPDATE or INSERT whose positional parameters come from _AddCustomerParameters. It then applies
' the pending group changes and publishes CustomerInformationUpdated with the customer id.
' Checkbox changes in the group list are only recorded against the loaded membership until that
' save.
Imports System.Text.RegularExpressions
Imports BrateNo.Common.Core
Imports BrateNo.Common.Events
Imports BrateNo.Common.Core.AlbeTecModule

Namespace BrateNo.Forms.Customers
Public Class CustomerDetailsForm

#Region "Member Variables"

    ''' <summary>
    ''' Set only by LoadCustomer; it picks UPDATE over INSERT on save, stops the Load handler from
    ''' reinitializing the controls, and turns on the balance checks for account type changes.
    ''' </summary>
    Private _editMode As Boolean
    ''' <summary>
    ''' Last accepted account type text, used to put the combo back when a change to Cash is
    ''' refused.
    ''' </summary>
    Private _type As String
    ''' <summary>
    ''' Customer code read from the database or entered through the input box; validation clears it
    ''' if it is longer than 20 characters, and it is bound as the last save parameter.
    ''' </summary>
    Private _externalId As String = String.Empty

    ''' <summary>
    ''' Group IDs the customer belongs to in the database when the form opened; stays empty for a
    ''' new customer and is the baseline the ItemCheck handler compares against.
    ''' </summary>
    Private _customersGroups As New List(Of Integer)
    ''' <summary>
    ''' Group IDs checked since opening that are not in the baseline, inserted only after the
    ''' customer is saved.
    ''' </summary>
    Private ReadOnly _waitingGroupInserts As New List(Of Integer)
    ''' <summary>
    ''' Baseline group IDs unchecked since opening, deleted only after the customer is saved.
    ''' </summary>
    Private ReadOnly _waitingGroupDeletes As New List(Of Integer)

#End Region

#Region "Properties"

    ''' <summary>
    ''' When true and the form is not in edit mode, the Load handler copies the public Customer
    ''' fields below into the matching controls, so they must be set before the form is shown.
    ''' </summary>
    Public AddCustomer As Boolean
    Public CustomerName As String
    Public CustomerAddress1 As String
    Public CustomerAddress2 As String
    Public CustomerCity As String
    Public CustomerState As String
    Public CustomerZip As String
    Public CustomerEmail As String
    ''' <summary>
    ''' Holds the loaded id in edit mode, or the identity returned by the INSERT for a new customer;
    ''' it is published after OK.
    ''' </summary>
    Public Property CustomerId As Integer

#End Region

    ''' <summary>
    ''' The state and account type lists are filled first so the text set from the row can match
    ''' their items. Appending an empty string to each column turns DBNull into an empty string.
    ''' Calling this before the form is shown keeps the Load handler from wiping the loaded values.
    ''' </summary>
    Public Sub LoadCustomer(customerIdToLoad As Integer)


        Dim dbCon As New OleDb.OleDbConnection
        Dim dbCmd As New OleDb.OleDbCommand
        Dim dbReader As OleDb.OleDbDataReader
        Dim dbSelect As String

        'set up the form
        _LoadStates()
        _LoadAccountTypes()
        _PopulateGroups(customerIdToLoad)

        'open connection
        dbCon.ConnectionString = DBConStr
        dbCon.Open()

        'load existing user's details
        dbSelect = "SELECT * FROM Customers " & "WHERE CustomerID = " & customerIdToLoad
        dbCmd.Connection = dbCon
        dbCmd.CommandText = dbSelect
        dbReader = dbCmd.ExecuteReader()
        If dbReader.Read Then
            Me.txtName.Text = dbReader("Name") & ""
            Me.txtContact.Text = dbReader("Contact") & String.Empty
            Me.txtAddress1.Text = dbReader("Address1") & ""
            Me.txtAddress2.Text = dbReader("Address2") & ""
            Me.txtCity.Text = dbReader("City") & ""
            Me.cboState.Text = dbReader("State") & ""
            Me.txtZip.Text = dbReader("Zip") & ""
            Me.txtPhone.Text = dbReader("Phone") & ""
            Me.txtFax.Text = dbReader("Fax") & ""
            Me.txtEmail.Text = dbReader("EMail") & ""
            ' Val reads the leading number, so a blank or non-numeric limit shows as 0.
            Me.txtLimit.Text = Val(dbReader("Limit") & "")
            Me._externalId = dbReader("ExternalID") & ""

            If dbReader("Active") = SQL_TRUE Then
                Me.chkActive.Checked = True
            Else
                Me.chkActive.Checked = False
            End If

            ' Credit takes priority when both flags are set, and a row with neither flag is
            ' treated as Cash.
            If (dbReader("Credit") & "" = "True") Then
                Me.cboAccountTypes.Text = "Credit"
            ElseIf (dbReader("Debit") & "" = "True") Then
                Me.cboAccountTypes.Text = "Debit"
            Else
                Me.cboAccountTypes.Text = "Cash"
            End If

            Me.txtNotes.Text = dbReader("Notes") & String.Empty

            ' Anything other than exactly "False", including a null value, leaves the box checked.
            If (dbReader("PrintReturnLabels") & "" = "False") Then
                Me.chkPrintReturn.Checked = False
            Else
                Me.chkPrintReturn.Checked = True
            End If

            If (dbReader("EmailReceipts") & "" = "True") Then
                EmailReceiptsCheckBox.Checked = True
            Else
                EmailReceiptsCheckBox.Checked = False
            End If

        End If

        'clean up
        dbReader.Close()
        dbCmd.Dispose()
        dbCon.Close()
        dbCon.Dispose()

        'Finish edit specific setup.
        _editMode = True

        ' Set after the row is read because the balance lookup and a later save both use it.
        CustomerId = customerIdToLoad

        Dim balance As Decimal

        'load the customer's balance
        balance = GetCustomerBalance(CustomerId, Now)
        Me.txtBalance.Text = Format(balance, "Currency")

        ' A positive balance shows in green and a negative one in red; zero keeps the control's
        ' default colour.
        If balance > 0 Then
            Me.txtBalance.ForeColor = Color.FromArgb(255, 0, 192, 0)
        ElseIf balance < 0 Then
            Me.txtBalance.ForeColor = Color.FromArgb(255, 192, 0, 0)
        End If
        Me.txtBalance.Visible = True
        Me.lblBalance.Visible = True

        'if the balance is anything but 0, make sure that they can't change the active status
        If balance <> 0 Then Me.chkActive.Enabled = False

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In edit mode this captures the loaded account type for later reverts; for a new customer it
    ''' runs before the account types are loaded.
    ''' </summary>
    Private Sub frmCustomerDetails_Load(sender As Object, e As EventArgs) Handles Me.Load

        _type = cboAccountTypes.Text

        'don't run if edit mode
        If Not _editMode Then
            _LoadStates()
            _LoadAccountTypes()

            If AddCustomer Then
                'load customer details
                txtName.Text = CustomerName
                txtAddress1.Text = CustomerAddress1
                txtAddress2.Text = CustomerAddress2
                txtCity.Text = CustomerCity
                cboState.Text = CustomerState
                txtZip.Text = CustomerZip
                txtEmail.Text = CustomerEmail
            End If

            _PopulateGroups(0)
            ' New customers default to printing return labels.
            chkPrintReturn.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Saving comes before publishing because, for a new customer, _SaveCustomer is what sets
    ''' CustomerId to the inserted identity.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If _ValidateForm() Then
            _SaveCustomer()
            Me.DialogResult = DialogResult.OK

            BrateNoEventAggregator.GetEvent(Of CustomerInformationUpdated)().Publish(CustomerId)

            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' A limit only applies to Credit and Debit, so the limit box is enabled only for those types.
    ''' </summary>
    Private Sub cboAccountTypes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAccountTypes.SelectedIndexChanged
        If cboAccountTypes.Text = "Credit" Or cboAccountTypes.Text = "Debit" Then
            txtLimit.Enabled = True
        Else
            txtLimit.Enabled = False
        End If

        If _editMode Then
            'don't allow a change to cash unless the customer balance is 0
            If cboAccountTypes.Text = "Cash" Then
                ' The balance is queried fresh on every attempt rather than reusing the value
                ' shown when the form loaded.
                If GetCustomerBalance(CustomerId, Now) <> 0 Then
                    MessageBox.Show("You cannot change to a cash account type unless there is a $0.00 balance.")
                    cboAccountTypes.Text = _type
                    Return
                End If
            End If
        End If

        'keep this in case another change is made
        _type = cboAccountTypes.Text

    End Sub

    ''' <summary>
    ''' Looks up city and state only when exactly five characters are present and both fields are
    ''' empty, so values the user already typed are never overwritten.
    ''' </summary>
    Private Sub txtZip_TextChanged(sender As Object, e As EventArgs) Handles txtZip.TextChanged
        If txtZip.TextLength = 5 And txtCity.Text = "" And cboState.Text = "" Then
            Dim cityAndstate As EnumsAndStructs.CityState
            cityAndstate = GetCityStateFromZip(txtZip.Text)
            txtCity.Text = cityAndstate.City
            cboState.Text = cityAndstate.State
        End If
    End Sub

    Private Sub btnExternalID_Click(sender As Object, e As EventArgs)
        Dim strID As String

        ' The current code is the default; cancelling the box returns an empty string, which
        ' replaces the stored code.
        strID = InputBox("Enter a unique code for this customer:", "Customer Code", _externalId)
        _externalId = strID
    End Sub

    Private Function _IsValidEmail(address As String) As Boolean

        Dim RE As New Regex("^(['_a-z0-9+-]+)(\.['_a-z0-9+-]+)*@([a-z0-9-]+)(\.[a-z0-9-]+)*(\.[a-z]{2,})$", RegexOptions.IgnoreCase)
        Return RE.IsMatch(address & "")

    End Function

    ''' <summary>
    ''' ItemCheck fires before the state changes, so e.NewValue is the state the item is about to
    ''' take. Example: group 5 not in the baseline is checked, so 5 joins the inserts, and
    ''' unchecking it removes it again. Group 7 in the baseline is unchecked, so it joins the
    ''' deletes, and rechecking it removes it from there.
    ''' </summary>
    Private Sub lvwGroups_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lvwGroups.ItemCheck
        'get whichever item we are handling a check event on
        Dim item As ListViewItem = lvwGroups.Items(e.Index)

        'determine current checked status in current state DB
        Dim isChecked = CType(e.NewValue, UInt32) <> 0
        Dim inGroup = _customersGroups.Contains(CType(item.Tag, Int32))
        Dim inDeleted = _waitingGroupDeletes.Contains(CType(item.Tag, Int32))

        If isChecked And Not inGroup Then
            ' If the checkbox is newly checked, and not previously checked, we are adding to a group
            _waitingGroupInserts.Add(CType(item.Tag, Int32))
        ElseIf Not isChecked And inGroup Then
            'If the checkbox is newly unchecked, and previously checked, we are deleting from a group
            _waitingGroupDeletes.Add(CType(item.Tag, Int32))
        ElseIf Not isChecked And Not inGroup Then
            'The row was being checked for the first time and we changed our mind...don't add it anymore
            _waitingGroupInserts.Remove(CType(item.Tag, Int32))
        ElseIf isChecked And inGroup And inDeleted Then
            'The row was being deleted and we changed our mind...don't delete it anymore
            _waitingGroupDeletes.Remove(CType(item.Tag, Int32))
        End If
    End Sub

    ''' <summary>
    ''' Each assignment raises ItemCheck, so the pending insert and delete lists stay in step.
    ''' </summary>
    Private Sub linkCheckAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkCheckAll.LinkClicked
        For Each single_item As ListViewItem In lvwGroups.Items
            single_item.Checked = True
        Next
    End Sub

    Private Sub linkUncheckAll_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linkUncheckAll.LinkClicked
        For Each single_item As ListViewItem In lvwGroups.Items
            single_item.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Items are compared elsewhere by their display text "Cash", "Credit" and "Debit", so these
    ''' names must match those string checks.
    ''' </summary>
    Private Sub _LoadAccountTypes()
        'clear the combo box
        cboAccountTypes.Items.Clear()

        'populate the account types combo box
        cboAccountTypes.Items.Add(New NameValuePair("Cash", 1))
        cboAccountTypes.Items.Add(New NameValuePair("Credit", 2))
        cboAccountTypes.Items.Add(New NameValuePair("Debit", 3))

        'set the display member
        cboAccountTypes.DisplayMember = "Name"
        cboAccountTypes.ValueMember = "Value"


    End Sub

    ''' <summary>
    ''' Fills the state combo with abbreviations in alphabetical order.
    ''' </summary>
    Private Sub _LoadStates()

        Dim dbCon As New OleDb.OleDbConnection
        Dim dbCmd As New OleDb.OleDbCommand
        Dim dbReader As OleDb.OleDbDataReader
        Dim dbSelect As String

        'clear the combo box
        cboState.Items.Clear()

        'open connection
        dbCon.ConnectionString = DBConStr
        dbCon.Open()

        'populate state drop down
        dbSelect = "SELECT * FROM States ORDER BY Abbreviation"
        dbCmd.Connection = dbCon
        dbCmd.CommandText = dbSelect
        dbReader = dbCmd.ExecuteReader()

        While dbReader.Read
            cboState.Items.Add(dbReader("Abbreviation") & "")
        End While

        'clean up
        dbReader.Close()
        dbCmd.Dispose()
        dbCon.Close()
        dbCon.Dispose()

    End Sub

    ''' <summary>
    ''' Collects every problem into one warning list instead of stopping at the first, and shows
    ''' that list only if at least one error was found.
    ''' </summary>
    Private Function _ValidateForm() As Boolean
        Dim warnList As New frmWarnList
        Dim hasErrors As Boolean
        Dim limit As Integer
        Dim integerResult As Boolean

        'check for name
        If txtName.Text.Trim = "" Then
            warnList.AddWarning("You must enter a customer name.", True, -1)
            hasErrors = True
        End If

        'check for email
        If txtEmail.Text = "" And EmailReceiptsCheckBox.Checked Or txtEmail.Text.Trim <> "" AndAlso _IsValidEmail(txtEmail.Text) = False Then
            warnList.AddWarning("You must enter a valid email.", True, -1)
            hasErrors = True
        End If

        'if the company ID is longer than 20 characters, ignore it
        If _externalId.Length > 20 Then
            warnList.AddWarning("Customer Code exceeds the maximum length of 20 characters.", True, -1)
            hasErrors = True
            _externalId = ""
        End If

        'if the account type is null then this is a new customer -- prompt
        If cboAccountTypes.Text = "" Then
            warnList.AddWarning("You must select an account type.", True, -1)
            hasErrors = True
        End If

        If _editMode Then
            'if not cash and balance not = 0
            If GetCustomerBalance(CustomerId, Now) <> 0 Then
                If cboAccountTypes.Text = "Cash" Then
                    warnList.AddWarning("Customer must have a $0.00 balance to be a cash account type.", True, -1)
                    hasErrors = True
                End If
            End If
        End If

        'set limit to 0 if not entered
        If txtLimit.Text.Trim = "" Then
            txtLimit.Text = "0"
        End If

        'check limit is in whole dollars
        limit = 0
        ' Integer.TryParse with default styles rejects "12.50", "1,000" and values outside the
        ' Int32 range.
        integerResult = Integer.TryParse(txtLimit.Text, limit)
        If integerResult = False Then
            warnList.AddWarning("Charge limit must be in whole dollars with no decimal point.", True, -1)
            hasErrors = True
        End If

        'show errors
        If hasErrors Then
            warnList.ShowDialog(Me)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Boolean columns are written as "&lt;TRUE /&gt;" or "&lt;FALSE /&gt;" tokens passed through
    ''' SQLSafe and then SQLCompat, while user-typed text goes through the positional parameters.
    ''' The limit is a String, so 0 or the Val result is converted implicitly; for Cash it is forced
    ''' to 0 whatever the box holds.
    ''' </summary>
    Private Sub _SaveCustomer()

        Dim dbCon As New OleDb.OleDbConnection
        Dim dbCmd As New OleDb.OleDbCommand
        Dim dbSQL As String
        Dim typeName As String
        Dim active As String
        Dim isCredit As String
        Dim isDebit As String
        Dim limit As String
        Dim printReturn As String

        'checkbox values
        If chkActive.Checked Then
            active = "<TRUE />"
        Else
            active = "<FALSE />"
        End If

        If cboAccountTypes.Text = "Cash" Then
            isCredit = "<FALSE />"
            isDebit = "<FALSE />"
            limit = 0
        ElseIf cboAccountTypes.Text = "Credit" Then
            isCredit = "<TRUE />"
            isDebit = "<FALSE />"
            limit = Val(txtLimit.Text)
        ElseIf cboAccountTypes.Text = "Debit" Then
            isCredit = "<FALSE />"
            isDebit = "<TRUE />"
            limit = Val(txtLimit.Text)
        End If

        If chkPrintReturn.Checked Then
            printReturn = "<TRUE />"
        Else
            printReturn = "<FALSE />"
        End If

        typeName = txtName.Text & ""

        ' Finally disposes the command and closes the connection even when a statement or a group
        ' change throws.
        Try
        'open connection
        dbCon.ConnectionString = DBConStr
        dbCon.Open()
        dbCmd.Connection = dbCon

        'update existing customer
        If _editMode Then
            'create SQL
            dbSQL = "UPDATE Customers SET " & _
                    "[Name] = ?, " & _
                    "[Contact] = ?, " & _
                    "[Address1] = ?, " & _
                    "[Address2] = ?, " & _
                    "[City] = ?, " & _
                    "[State] = ?, " & _
                    "[Zip] = ?, " & _
                    "[Phone] = ?, " & _
                    "[Fax] = ?, " & _
                    "[Email] = ?, " & _
                    "[Limit] = ?, " & _
                    "[Active] = " & SQLSafe(active, False) & ", " & _
                    "[Credit] = " & SQLSafe(isCredit, False) & ", " & _
                    "[Debit] = " & SQLSafe(isDebit, False) & ", " & _
                    "[Notes] = ?, " & _
                    "[PrintReturnLabels] = " & SQLSafe(printReturn, False) & ", " & _
                    "[ExternalID] = ?, " & _
                    "EmailReceipts = " & If(EmailReceiptsCheckBox.Checked, 1, 0) & " " & _
                    "WHERE CustomerID = " & CustomerId
            'execute SQL
            dbCmd.CommandText = SQLCompat(dbSQL)
            ' The 13 parameters bind in order to the 13 question marks, from Name through Limit,
            ' then Notes, then ExternalID; the flag columns in between are literals and take no
            ' parameter.
            _AddCustomerParameters(dbCmd, typeName, limit)
            dbCmd.ExecuteNonQuery()
        Else
            'create SQL
            dbSQL = "INSERT INTO Customers " & _
                    "([Name], [Contact], [Address1], [Address2], [City], [State], [Zip], [Phone], [Fax], [Email], [Limit], " & _
                    "[Active], [Credit], [Debit], [Notes], [PrintReturnLabels], [ExternalID], EmailReceipts ) " & _
                    "VALUES " & _
                    "(?, " & _
                    "?, " & _
                    "?, " & _
                    "?, " & _
                    "?, " & _
                    "?, " & _
                    "?, " & _
                    "?, " & _
                    "?, " & _
                    "?, " & _
                    "?, " & _
                    "" & SQLSafe(active, False) & ", " & _
                    "" & SQLSafe(isCredit, False) & ", " & _
                    "" & SQLSafe(isDebit, False) & ", " & _
                    "?, " & _
                    "" & SQLSafe(printReturn, False) & ", " & _
                    "?, " & _
                    "" & If(EmailReceiptsCheckBox.Checked, 1, 0) & ") " & _
                    "SELECT SCOPE_IDENTITY()"

            'execute SQL
            dbCmd.CommandText = SQLCompat(dbSQL)
            _AddCustomerParameters(dbCmd, typeName, limit)
            ' The INSERT and SELECT SCOPE_IDENTITY() run as one batch, so the scalar result is the
            ' new row's identity.
            CustomerId = dbCmd.ExecuteScalar
        End If

        ' Runs after CustomerId is known, so a new customer's groups are attached to the id just
        ' inserted.
        _HandleGroupChanges(CustomerId)

        Finally
        dbCmd.Dispose()
        dbCon.Close()
        dbCon.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Placeholders are positional, so the order of these calls must match the question marks in
    ''' both statements; If replaces Nothing with an empty string.
    ''' </summary>
    Private Sub _AddCustomerParameters(dbCmd As OleDb.OleDbCommand, typeName As String, limit As String)
        dbCmd.Parameters.AddWithValue("?", typeName)
        dbCmd.Parameters.AddWithValue("?", txtContact.Text)
        dbCmd.Parameters.AddWithValue("?", txtAddress1.Text)
        dbCmd.Parameters.AddWithValue("?", txtAddress2.Text)
        dbCmd.Parameters.AddWithValue("?", txtCity.Text)
        dbCmd.Parameters.AddWithValue("?", cboState.Text)
        dbCmd.Parameters.AddWithValue("?", txtZip.Text)
        dbCmd.Parameters.AddWithValue("?", txtPhone.Text)
        dbCmd.Parameters.AddWithValue("?", txtFax.Text)
        dbCmd.Parameters.AddWithValue("?", txtEmail.Text)
        dbCmd.Parameters.AddWithValue("?", If(limit, String.Empty))
        dbCmd.Parameters.AddWithValue("?", txtNotes.Text)
        dbCmd.Parameters.AddWithValue("?", If(_externalId, String.Empty))
    End Sub

    ''' <summary>
    ''' An id of 0 skips the membership query, leaving the baseline empty, so a new customer starts
    ''' with every group unchecked.
    ''' </summary>
    Private Sub _PopulateGroups(customerIdForGroups As Int32)
        GroupBindingSource.DataSource = Group.GetGroups(False)
        If customerIdForGroups > 0 Then
            _customersGroups = Group.GetCustomersGroups(customerIdForGroups)
        End If

        lvwGroups.Items.Clear()
        lvwGroups.BeginUpdate()

        For Each aGroup As Group In GroupBindingSource.List
            Dim item As New ListViewItem
            item.Text = aGroup.Name
            item.Tag = aGroup.GroupID
            If _customersGroups.Count <> 0 Then
                ' Find returns the matching element itself, or 0 when none matches, so comparing
                ' the result with the group id tests membership.
                Dim idIndex As Int32 = _customersGroups.Find(Function(id As Int32) id = aGroup.GroupID)
                If idIndex = aGroup.GroupID Then
                    item.Checked = True
                End If
            End If
            lvwGroups.Items.Add(item)
        Next

        lvwGroups.EndUpdate()
    End Sub

    ''' <summary>
    ''' Deletes are applied before inserts; both lists still hold their entries after this runs.
    ''' </summary>
    Private Sub _HandleGroupChanges(customerIdToChange As Int32)
        For Each groupId In _waitingGroupDeletes
            _DeleteCustomerFromGroup(groupId, customerIdToChange)
        Next
        For Each groupId In _waitingGroupInserts
            _InsertCustomerIntoGroup(groupId, customerIdToChange)
        Next
    End Sub

    Private Sub _InsertCustomerIntoGroup(groupId As Int32, customerIdToInsert As Int32)
        Dim command As New OleDb.OleDbCommand
        ' Uses SharedConnection rather than the connection opened in _SaveCustomer, so group rows
        ' are written through a separate connection from the customer statement.
        command.Connection = SharedConnection
        command.CommandText = "INSERT INTO CustomerGroups (GroupID, CustomerID) VALUES (" & SQLSafe(groupId, False) & ", " & SQLSafe(customerIdToInsert, False) & ")"
        command.ExecuteNonQuery()
    End Sub

    Private Sub _DeleteCustomerFromGroup(groupId As Int32, customerIdToDelete As Int32)
        ' Removes only the membership row for this customer and group pair.
        Dim command As New OleDb.OleDbCommand
        command.Connection = SharedConnection
        command.CommandText = "DELETE FROM CustomerGroups WHERE GroupID = " & SQLSafe(groupId, False) & " AND CustomerId = " & SQLSafe(customerIdToDelete, False)
        command.ExecuteNonQuery()
    End Sub

End Class
End Namespace
