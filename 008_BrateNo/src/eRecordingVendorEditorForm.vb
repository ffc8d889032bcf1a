Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Text
Imports BrateNo.Forms.Customers

Namespace BrateNo
Public Class eRecordingVendorEditorForm

    ''' <summary>
    ''' One-shot veto for closing: FormClosing copies this flag into e.Cancel and then resets it to
    ''' False, so a True value blocks exactly one close attempt and the next close goes through.
    ''' </summary>
    Private _cancel As Boolean = False
    ''' <summary>
    ''' The password as it was loaded from the vendor, which SetValues compares against so that an
    ''' untouched password is stored again as it is instead of being hashed a second time.
    ''' </summary>
    Private _originalPassword As String = ""

    ''' <summary>
    ''' Raised from the OK handler with the vendor built from the form's fields. Handlers receive it
    ''' ByRef, so they may replace the instance.
    ''' </summary>
    Public Event VendorSelected(ByRef vendor As eVendor)

    Private _currentVendor As eVendor = Nothing

    ''' <summary>
    ''' Reading this property has a side effect: the getter runs SetValues, so every read copies the
    ''' current field values into the vendor, creating one if none exists. Repeated reads give the
    ''' same result, because a changed password is hashed again from the same text.
    ''' </summary>
    Public Property currentVendor() As eVendor
        Get
            SetValues()
            Return _currentVendor
        End Get
        Set(ByVal value As eVendor)
            _currentVendor = value
        End Set
    End Property

    ''' <summary>
    ''' One validation finding. The critical flag is passed on to the warning list, which
    ''' ValidateForm shows when there is any finding.
    ''' </summary>
    Private Structure ErrorMessage
        Dim message As String
        Dim critical As Boolean
    End Structure

    ''' <summary>
    ''' Fills the payment-type and preferred-vendor lists, then shows an existing vendor's values
    ''' when editing. It selects the customer by scanning CustomerNameComboBox, so LoadCustomers
    ''' must run first, as both constructors do.
    ''' </summary>
    Public Sub LoadData()
        Dim dc As New ServerDataDC
        Try

        ' "On Account" is left out of the list. "Charge" is added by hand below and stands for an
        ' empty PaymentType on the vendor.
        Dim paymentTypesList As List(Of String) = (From pt In dc.PaymentTypes Where pt.Name <> "On Account" Select pt.Name).ToList
        For Each pt As String In paymentTypesList
            Me.PaymentTypeComboBox.Items.Add(pt)
        Next
        Me.PaymentTypeComboBox.Items.Add("Charge")

        Dim existingMap As New Dictionary(Of String, String)
        Dim uniqueMap As New Dictionary(Of String, String)

        Const coIndecomm As String = "Indecomm"
        Const codeIndecomm As String = "INDECOMM"
        Const coSimpifile As String = "Simpifile"
        Const codeSimpifile As String = "SIMP"
        Const coEPN As String = "eRecording Partners Network (EPN)"
        Const codeEPN As String = "EPN"
        Const coMobilis As String = "Mobilis"
        Const codeMobilis As String = "MOBI"
        Const coCSC As String = "CSC"
        Const codeCSC As String = "INGEO"
        Const coNationwide As String = "Nationwide"
        Const codeNationwide As String = "NATIONWIDE"

        ' Maps each stored VendorCode to its VendorName. A duplicate VendorCode in the table makes
        ' ToDictionary throw, and the Finally block still disposes the context.
        existingMap = (From v In dc.eVendors Select New With {.VendorCode = v.VendorCode, .value = v.VendorName}).ToDictionary(Function(x) x.VendorCode, Function(y) y.value)

        ' A preferred vendor is offered only when neither its code nor its name is already stored.
        ' Uniqueness is checked in both directions, so a stored "SIMP" under any name also hides
        ' it.
        If Not (existingMap.ContainsKey(codeSimpifile) Or existingMap.ContainsValue(coSimpifile)) Then
            uniqueMap.Add(coSimpifile, codeSimpifile)
        End If

        If Not (existingMap.ContainsKey(codeCSC) Or existingMap.ContainsValue(coCSC)) Then
            uniqueMap.Add(coCSC, codeCSC) 'CSC is INGEO
        End If

        If Not (existingMap.ContainsKey(codeIndecomm) Or existingMap.ContainsValue(coIndecomm)) Then
            uniqueMap.Add(coIndecomm, codeIndecomm)
        End If

        If Not (existingMap.ContainsKey(codeEPN) Or existingMap.ContainsValue(coEPN)) Then
            uniqueMap.Add(coEPN, codeEPN)
        End If

        If Not (existingMap.ContainsKey(codeMobilis) Or existingMap.ContainsValue(coMobilis)) Then
            uniqueMap.Add(coMobilis, codeMobilis)
        End If

        If Not (existingMap.ContainsKey(codeNationwide) Or existingMap.ContainsValue(coNationwide)) Then
            uniqueMap.Add(coNationwide, codeNationwide)
        End If

        ' Each item is a name/code KeyValuePair. NameComboBox_SelectedIndexChanged reads the
        ' pair's Value to fill the code box.
        For Each vendor In uniqueMap
            NameComboBox.Items.Add(vendor)
        Next

        If _currentVendor Is Nothing Then
            Me.Text = "Add eVendor"
            Me.PaymentTypeComboBox.Text = "Charge"
        Else
            Me.Text = "Edit eVendor"
            ' A vendor that is already stored is normally filtered out of uniqueMap above, so
            ' editing one usually takes the Else branch and shows the free-text name box instead
            ' of the preferred list.
            If uniqueMap.ContainsKey(_currentVendor.VendorName) Then
                Me.NameComboBox.Text = _currentVendor.VendorName
            Else
                Me.NameTextBox.Text = _currentVendor.VendorName
                ToggleEdit()
            End If
            Me.CodeTextBox.Text = _currentVendor.VendorCode
            ' An empty PaymentType round-trips as "Charge" here, and SetValues turns "Charge" back
            ' into "".
            Me.PaymentTypeComboBox.Text = If(_currentVendor.PaymentType = "", "Charge", _currentVendor.PaymentType)
            Me.UsernameTextBox.Text = _currentVendor.Username
            Me.PasswordTextBox.Text = _currentVendor.Password
            Me.RetypePasswordTextBox.Text = _currentVendor.Password
            ' Both password boxes hold the stored value, which is a hash if it was saved through
            ' SetValues. Remembering it lets an untouched password skip re-hashing.
            Me._originalPassword = _currentVendor.Password

            ' Only items whose DataValue is a Customer are compared. If several items shared a
            ' CustomerID, the last match would win.
            For i as Integer = 0 To Me.CustomerNameComboBox.Items.Count - 1
                If Not TypeOf Me.CustomerNameComboBox.Items(i).DataValue Is Customer Then Continue For

                Dim dataValue As Customer = CType(Me.CustomerNameComboBox.Items(i).DataValue, Customer)

                If dataValue.CustomerID = _currentVendor.CustomerID Then
                    Me.CustomerNameComboBox.SelectedIndex = i
                End If
            Next

        End If

        Finally
            dc.Dispose()
        End Try

    End Sub

    Private Sub LoadStates()
        Dim dc As New ServerDataDC

        Dim states As List(Of State) = (From s In dc.States Order By s.Abbreviation).ToList
        For Each st As State In states
            Me.StateComboBox.Items.Add(st.Abbreviation)
        Next

        dc.Dispose()
    End Sub


    ''' <summary>
    ''' Copies the form into _currentVendor, creating a new eVendor when adding. The name comes from
    ''' whichever name control is visible, so the preferred list or the free-text box decides the
    ''' VendorName.
    ''' </summary>
    Public Sub SetValues()
        If _currentVendor Is Nothing Then _currentVendor = New eVendor
        _currentVendor.VendorName = If(NameComboBox.Visible, NameComboBox.Text, NameTextBox.Text)
        _currentVendor.VendorCode = Me.CodeTextBox.Text
        _currentVendor.PaymentType = If(Me.PaymentTypeComboBox.Text = "Charge", "", Me.PaymentTypeComboBox.Text)
        _currentVendor.Username = Me.UsernameTextBox.Text
        ' Assumes a customer item is selected. ValidateForm reports a missing customer as critical
        ' before OK reaches this line.
        _currentVendor.CustomerID = CType(CustomerNameComboBox.SelectedItem.DataValue, Customer).CustomerID
        ' Only a changed password is hashed. Example: if the loaded hash is left untouched, the
        ' texts match and the stored hash is kept. If the user types "abc", the 32-character MD5
        ' hex of "abc" is stored.
        If Me.PasswordTextBox.Text <> _originalPassword Then
            _currentVendor.Password = Hash(PasswordTextBox.Text)
        End If


    End Sub

    Public Sub New(ByRef existingVendor As eVendor)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _currentVendor = existingVendor

        ' Customers must be loaded before LoadData, because LoadData selects the edited vendor's
        ' customer from that list.
        LoadStates()
        LoadCustomers()

        LoadData()


    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadStates()
        LoadCustomers()

        LoadData()

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If ValidateForm() Then


            ' Also called again through the currentVendor getter in RaiseEvent. That second pass
            ' gives the same values.
            SetValues()

            RaiseEvent VendorSelected(currentVendor)
            ' Saved, the dialog closes with OK; refused warnings keep it open for corrections.
            DialogResult = DialogResult.OK
        End If


    End Sub

    ''' <summary>
    ''' Collects every problem before showing any. With no findings it returns True. Otherwise it
    ''' returns True only if the warning list dialog closes with OK.
    ''' </summary>
    Private Function ValidateForm() As Boolean
        Dim blnReturn As Boolean = True
        Dim errors As New List(Of ErrorMessage)

        If CustomerNameComboBox.SelectedIndex < 0 OrElse CustomerNameComboBox.SelectedItem.DataValue Is Nothing Then
            errors.Add(New ErrorMessage With {.message = "Please select a customer.", .critical = True})
        End If

        ' And binds tighter than Or, so this reads as (list visible and empty) or (text box
        ' visible and empty) or code empty. Example: free-text mode with name "X" and empty code
        ' still fails on the code.
        If NameComboBox.Visible And NameComboBox.Text = "" Or NameTextBox.Visible And NameTextBox.Text = "" Or Me.CodeTextBox.Text = "" Then
            errors.Add(New ErrorMessage With {.message = "Please enter a name and a code.", .critical = True})
        End If

        ' A mismatch is critical. An empty password is only a warning, and only when both boxes
        ' agree.
        If Me.PasswordTextBox.Text <> Me.RetypePasswordTextBox.Text Then
            errors.Add(New ErrorMessage With {.message = "Passwords don't match.", .critical = True})
        ElseIf Me.PasswordTextBox.Text = "" Then
            errors.Add(New ErrorMessage With {.message = "Password is empty.", .critical = False})
        End If
        If Me.UsernameTextBox.Text = "" Then
            errors.Add(New ErrorMessage With {.message = "Username is empty.", .critical = False})
        End If

        If errors.Count = 0 Then
            blnReturn = True
        Else
            Dim warningsForm As New frmWarnList
            For Each anError As ErrorMessage In errors
                warningsForm.AddWarning(anError.message, anError.critical, -1)
            Next
            blnReturn = (warningsForm.ShowDialog = DialogResult.OK)
        End If

        Return blnReturn
    End Function


    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Returns the MD5 digest as lowercase hex, two characters per byte, so always 32 characters.
    ''' Null or empty input returns String.Empty rather than a hash.
    ''' </summary>
    Public Function Hash(ByVal value As String) As String
        If Not String.IsNullOrEmpty(value) Then
            Dim m_strHashedValue As New StringBuilder()

            Dim MD5 As New System.Security.Cryptography.MD5CryptoServiceProvider
            ' Encoding.Default is the machine's ANSI code page, so non-ASCII passwords can hash
            ' differently on machines with other code pages.
            Dim byteValueToHash As Byte() = MD5.ComputeHash(System.Text.Encoding.Default.GetBytes(value))
            For Each b As Byte In byteValueToHash
                m_strHashedValue.Append(b.ToString("x2"))
            Next
            Return m_strHashedValue.ToString
        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' Fills the address fields from the database. If the id is not found, the fields keep their
    ''' current text.
    ''' </summary>
    Public Sub LoadCustomerAddress(ByVal customerId As Integer)
        Dim dc As New ServerDataDC

        Dim customer As Customer = (From c In dc.Customers Where c.CustomerID = customerId).FirstOrDefault

        If Not customer Is Nothing Then


            AddressOneTextBox.Text = customer.Address1
            AddressTwoTextBox.Text = customer.Address2

            CityTextBox.Text = customer.City
            StateComboBox.Text = customer.State
            ZipCodeTextBox.Text = customer.Zip

        End If
        dc.Dispose()
    End Sub


    ''' <summary>
    ''' Rebuilds the customer list from scratch, which also clears any selection. Each item carries
    ''' the Customer object as its data value and the name as its display text.
    ''' </summary>
    Public Sub LoadCustomers()
        Dim customers As List(Of Customer)
        Using dc As New ServerDataDC
            ' Customers whose Active is not True are left out, and the rest are sorted by name.
            customers = (From c In dc.Customers Where If(c.Active = True, True, False) Order By c.Name).ToList

            CustomerNameComboBox.Items.Clear()
            For Each _customer As Customer In customers
                CustomerNameComboBox.Items.Add(_customer, _customer.Name)
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Matches by display text, so typing a name that exactly matches a customer fills the address
    ''' even without a selection. With duplicate names, the first match is used.
    ''' </summary>
    Private Sub CustomerNameComboBox_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerNameComboBox.ValueChanged
        Dim customerItems = CustomerNameComboBox.Items.All.Where(Function(x) x.displayText = CustomerNameComboBox.Text).ToList()

        If CustomerNameComboBox.SelectedIndex < 0 AndAlso customerItems.Count = 0 Then
            AddressOneTextBox.Text = ""
            AddressTwoTextBox.Text = ""
            CityTextBox.Text = ""
            StateComboBox.Text = ""
            ZipCodeTextBox.Text = ""
        Else
            Dim customer As Customer = customerItems(0).datavalue

            AddressOneTextBox.Text = customer.Address1
            AddressTwoTextBox.Text = customer.Address2

            CityTextBox.Text = customer.City
            StateComboBox.Text = customer.State
            ZipCodeTextBox.Text = customer.Zip

        End If
    End Sub

    ''' <summary>
    ''' Looks up city and state only once exactly five characters are entered, and only when both
    ''' fields are empty, so an address already filled from a customer is not overwritten.
    ''' </summary>
    Private Sub ZipCodeTextBox_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZipCodeTextBox.ValueChanged
        If Me.ZipCodeTextBox.TextLength = 5 Then
            If CityTextBox.Text = "" And StateComboBox.Text = "" Then
                Dim cityStateInfo As EnumsAndStructs.CityState = modMain.GetCityStateFromZip(ZipCodeTextBox.Text)
                CityTextBox.Text = cityStateInfo.City
                StateComboBox.Text = cityStateInfo.State
            End If
        End If
    End Sub

    ''' <summary>
    ''' The customer editor can change the list, so the list is reloaded and the previous choice is
    ''' reselected by its name. If that customer was renamed or deactivated, nothing is selected.
    ''' </summary>
    Private Sub ManageCustomerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageCustomerButton.Click
        Dim name As String = CustomerNameComboBox.Text
        Using CustomersForm As New CustomersList
            CustomersForm.ShowDialog()
        End Using
        LoadCustomers()
        For Each item As Infragistics.Win.ValueListItem In Me.CustomerNameComboBox.Items
            If item.DisplayText = name Then
                CustomerNameComboBox.SelectedItem = item
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' The code box mirrors the chosen preferred vendor's code, the Value of its name/code pair,
    ''' and is cleared when nothing is chosen.
    ''' </summary>
    Private Sub NameComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles NameComboBox.SelectedIndexChanged
        If NameComboBox.SelectedItem Is Nothing Then
            CodeTextBox.Text = ""
        Else
            CodeTextBox.Text = NameComboBox.SelectedItem.Value
        End If
    End Sub

    ''' <summary>
    ''' Switches between picking a preferred vendor and typing a new one. The code box is editable
    ''' only in free-text mode. Switching back re-derives the code from the selected pair, so a
    ''' typed code is discarded.
    ''' </summary>
    Private Sub TogglePreferredLinkButton_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles TogglePreferredLinkButton.LinkClicked

        If NameComboBox.Visible Then
            Me.MessageLabel.Text = "Please enter the new vendor information."
            Me.SubtextLabel.Text = "If you would like to use a preferred vendor, click"
            Me.TogglePreferredLinkButton.Left = 275
            Me.NameTextBox.Visible = True
            Me.CodeTextBox.Enabled = True
            Me.CodeTextBox.Text = ""
            Me.NameComboBox.Visible = False
            Me.NameTextBox.Focus()
        Else
            Me.MessageLabel.Text = "The vendors listed below are Ixrolia’s Preferred Partners."
            Me.SubtextLabel.Text = "If you would like to add a different vendor, click"
            Me.TogglePreferredLinkButton.Left = 270
            Me.NameTextBox.Visible = False
            Me.CodeTextBox.Enabled = False
            Me.NameComboBox.Visible = true
            Me.NameComboBox.Focus()

            If NameComboBox.SelectedItem Is Nothing Then
                CodeTextBox.Text = ""
            Else
                CodeTextBox.Text = NameComboBox.SelectedItem.Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' One-way switch into free-text mode for editing a non-preferred vendor. Unlike the link
    ''' handler it does not clear the code, and LoadData fills it right after this call.
    ''' </summary>
    Private Sub ToggleEdit()
        Me.MessageLabel.Text = "Please enter the vendor information."
        Me.SubtextLabel.Text = "If you would like to use a preferred vendor, click"
        Me.TogglePreferredLinkButton.Left = 275
        Me.NameTextBox.Visible = True
        Me.CodeTextBox.Enabled = True
        Me.NameComboBox.Visible = False
        Me.NameTextBox.Focus()
    End Sub

    Private Sub eRecordingVendorEditorForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = _cancel
        _cancel = False
    End Sub
End Class
End Namespace
