' Event handlers for the title edit form keep the seller and return-to address boxes matched to
' customer records, copy entries from the combos and checkboxes into the title held in _title, and
' mark protected VINs. _sellerChanged and _returnToChanged are shared flags that start the
' customer lookups only once a combo's text differs from the loaded title's name, so loading a
' title does not overwrite its stored addresses. Leaving the lien holder combo and picking a
' "Return same as" option both fill the return-to section by calling ReturnToComboBox_TextChanged
' directly. _LoadLookups binds every lookup combo and decides whether VIN inspections use a type
' combo or a checkbox.
Imports System.Environment
Imports CSA.Titles.Domain
Imports CSA.Titles.Data
Imports System.Linq.Expressions
Imports BrateNo.FormOpenAndClose
Imports BrateNo


Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm
    Inherits BratenoFormTemplate

    Private Sub SellerComboBox_TextChanged(sender As Object, e As EventArgs) Handles SellerComboBox.TextChanged

        ' The flag stays True once set, because of OrElse. Joining with "" turns a Nothing
        ' SellerName into an empty string for the compare. Example: stored "Smith" shown on load
        ' gives False and an early exit; typing "Smi" sets True, and typing back to "Smith" still
        ' runs the lookup.
        _sellerChanged = _sellerChanged OrElse SellerComboBox.Text <> "" & _title.SellerName
        If Not _sellerChanged Then Exit Sub

        Dim combotext As String = SellerComboBox.Text
        Dim db = New ServerDataDC
        ' Only an exact name match counts, and the first match wins. With no match the address
        ' boxes are cleared, so the previous customer's address does not stay with a new name.
        Dim cust = (From c In db.Customers Where c.Name = combotext).FirstOrDefault
        Me.SuspendLayout()
        If cust IsNot Nothing Then
            Seller2TextBox.Text = ""
            SellerAddress1TextBox.Text = cust.Address1
            SellerAddress2TextBox.Text = cust.Address2
            SellerCityTextBox.Text = cust.City
            SellerStateTextBox.Text = cust.State
            SellerZipCodeTextBox.Text = cust.Zip
        Else
            Seller2TextBox.Text = ""
            SellerAddress1TextBox.Text = ""
            SellerAddress2TextBox.Text = ""
            SellerCityTextBox.Text = ""
            SellerStateTextBox.Text = ""
            SellerZipCodeTextBox.Text = ""
        End If
        _sellerChanged = True
        Me.ResumeLayout()
    End Sub


    Private Sub ReturnToComboBox_TextChanged(sender As Object, e As EventArgs) Handles ReturnToComboBox.TextChanged

        _returnToChanged = _returnToChanged OrElse ReturnToComboBox.Text <> "" & _title.ReturnToName
        ' The lookup is skipped while the return address is copied from the owner, so a customer
        ' address cannot overwrite the owner's copied address.
        If Not _returnToChanged OrElse (CopyToReturnCheckBox.Checked AndAlso ReturnSameAsComboBox.Text = "Owner") Then Exit Sub

        Dim combotext As String = ReturnToComboBox.Text
        Dim db = New ServerDataDC
        Dim cust = (From c In db.Customers Where c.Name = combotext).FirstOrDefault
        Me.SuspendLayout()
        If cust IsNot Nothing Then
            ReturnToAddress1TextBox.Text = cust.Address1
            ReturnToAddress2TextBox.Text = cust.Address2
            ' Customer records have no third address line, so Address3 is cleared in both
            ' branches.
            ReturnToAddress3TextBox.Text = ""
            ReturnToCityTextBox.Text = cust.City
            ReturnToStateTextBox.Text = cust.State
            ReturnToZipCodeTextBox.Text = cust.Zip
        Else
            ReturnToAddress1TextBox.Text = ""
            ReturnToAddress2TextBox.Text = ""
            ReturnToAddress3TextBox.Text = ""
            ReturnToCityTextBox.Text = ""
            ReturnToStateTextBox.Text = ""
            ReturnToZipCodeTextBox.Text = ""
        End If
        _returnToChanged = True
        Me.ResumeLayout()
    End Sub

    ' Toggle Watercraft Alpha Button when it's clicked
    Private Sub WatercraftAlphaButtonEdit_Click(sender As Object, e As EventArgs) Handles WatercraftAlphaButtonEdit.Click
        _ToggleWatercraftAlpha()
    End Sub

    Private Sub WatercraftAlphaButtonEdit_EditValueChanged(sender As Object, e As EventArgs) Handles WatercraftAlphaButtonEdit.EditValueChanged
        _LoadWatercraftLookups(True)
    End Sub

    ' Handle Spacebar, Enter and the arrow keys to toggle the Watercraft Alpha
    Private Sub WatercraftAlphaButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles WatercraftAlphaButtonEdit.KeyDown
        ' The empty cases do nothing and exit the Select, so Space, Enter, Left and Right reach
        ' the toggle below. Every other key returns before it.
        Select Case e.KeyCode
            Case Keys.Space
            Case Keys.Enter
            Case Keys.Left
            Case Keys.Right
            Case Else
                Return
        End Select
        _ToggleWatercraftAlpha()
        ' Marking the key handled keeps the editor from also acting on it.
        e.Handled = True
    End Sub

    ' handle setting the inspection type 
    Private Sub VinInspectionCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles VinInspectionCheckBox.CheckedChanged
        ' This can fire before a title is loaded, so the title is only touched when it exists.
        If _title Is Nothing Then Exit Sub
        If VinInspectionCheckBox.Checked Then
            _title.InspectionType = "[vin]"
            _title.VinInspect = True
        Else
            _title.InspectionType = ""
            _title.VinInspect = False
        End If
    End Sub

    Private Sub ListCombos_Leave(sender As Object, e As EventArgs) Handles ModelCombo.Leave, SecondaryColorCombo.Leave, PrimaryColorCombo.Leave, BodyTypeCombo.Leave, SecondaryMakeCombo.Leave, MakeCombo.Leave, EngineCombo.Leave, PropulsionCombo.Leave, HullCombo.Leave, VesselCombo.Leave
        ' The only difference from Combos_Leave is the third argument passed to _SetComboValue:
        ' True here, False there.
        _SetComboValue(sender, CType(sender, ComboBox).Text, True, False)
    End Sub

    Private Sub Combos_Leave(sender As Object, e As EventArgs) Handles SellerComboBox.Leave, ReturnToComboBox.Leave, VinInspectionTypeComboBox.Leave
        _SetComboValue(sender, CType(sender, ComboBox).Text, False, False)
    End Sub

    Private Sub IssueTimeTextBox_LostFocus(sender As Object, e As EventArgs) Handles IssueTimeTextBox.LostFocus
        ' The typed time is normalized first. It is then checked by pairing it with today's date.
        ' If it is valid, it is joined to the picker's date, e.g. the picker date + " 2:30 PM".
        ' The picker is then reset so it shows the combined value.
        IssueTimeTextBox.Text = AutoFormatTime(IssueTimeTextBox.Text, True)
        If IsDate(IssueDatePicker.Date) AndAlso IsDate(Now.ToShortDateString & " " & IssueTimeTextBox.Text) Then
            _title.IssueDate = CDate(IssueDatePicker.Date.Value.ToShortDateString & " " & IssueTimeTextBox.Text)
            IssueDatePicker.Date = _title.IssueDate
        End If
    End Sub


    Private Sub LienHolderComboBox_Leave(sender As Object, e As EventArgs) Handles LienHolderComboBox.Leave
        If _title Is Nothing Then Exit Sub
        ' make sure we update the lien dc
        If _title.Liens IsNot Nothing AndAlso LienRepeater.CurrentItem IsNot Nothing AndAlso _title.Liens.Count > LienRepeater.CurrentItemIndex Then
            _title.Liens(LienRepeater.CurrentItemIndex).LienHolder = CType(LienRepeater.CurrentItem, Control).Controls(LienHolderComboBox.Name).Text
        End If
        ' also see if we need to update the return
        If LienRepeater.CurrentItemIndex <> 0 OrElse Not (CopyToReturnCheckBox.Checked And ReturnSameAsComboBox.Text = "First lien holder") Then Exit Sub
        Dim n As String
        Me.SuspendLayout()
        ' With no current repeater item, the stored first lien's holder is used. n stays Nothing
        ' when there are no liens.
        If LienRepeater.CurrentItem Is Nothing Then
            If _title.Liens IsNot Nothing AndAlso _title.Liens.Count > 0 Then
                n = _title.Liens(0).LienHolder
            End If
        Else
            n = CType(LienRepeater.CurrentItem, Control).Controls(LienHolderComboBox.Name).Text
        End If
        _title.ReturnToName = n
        _title.LongReturn = n
        ReturnToComboBox.Text = _title.LongReturn
        ' The flag is forced True and the TextChanged handler is called directly. This makes the
        ' customer lookup fill the address boxes even when the name matches the stored name. The
        ' boxes are copied into the title only after that lookup.
        _SetComboValue(ReturnToComboBox, _title.LongReturn, False, True)
        _returnToChanged = True
        ReturnToComboBox_TextChanged(ReturnToComboBox, e)
        _title.ReturnToAddress1 = ReturnToAddress1TextBox.Text
        _title.ReturnToAddress2 = ReturnToAddress2TextBox.Text
        _title.ReturnToAddress3 = ReturnToAddress3TextBox.Text
        _title.ReturnToCity = ReturnToCityTextBox.Text
        _title.ReturnToState = ReturnToStateTextBox.Text
        _title.ReturnToZip = ReturnToZipCodeTextBox.Text
        Me.ResumeLayout()
    End Sub

    Private Sub ReturnSameAsComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ReturnSameAsComboBox.SelectedIndexChanged
        If Not CopyToReturnCheckBox.Checked Then Exit Sub
        ' Owner copying reuses the owner leave handler. Lien copying needs at least one repeater
        ' item.
        If ReturnSameAsComboBox.Text = "Owner" Then
            OwnerInfo_Leave(sender, e)
        ElseIf ReturnSameAsComboBox.Text = "First lien holder" Then
            If LienRepeater.ItemCount <= 0 Then Exit Sub
            ' Pending repeater edits are committed and the first item is selected. This lets
            ' LienHolderComboBox_Leave pass its index-0 check.
            LienRepeater.Update()
            LienRepeater.CurrentItemIndex = 0
            LienHolderComboBox_Leave(sender, e)
        End If
    End Sub


    ' set the protected vin tooltip if appropriate
    Private Sub VINText_Leave(sender As Object, e As EventArgs) Handles VINText.Leave
        If _title.RecheckVinProtected Then
            ' A light red background marks the VIN as protected. The reason is shown in a tooltip.
            VINText.BackColor = Color.FromArgb(255, 160, 160)
            Dim reason As String = _repo.ProtectedVinProvider.GetReason(_title.VIN)
            Dim c As Integer = 0
            Dim j As Integer = 0
            Dim tstr As String = ""
            ' The reason is word-wrapped for the tooltip. c counts characters since the last
            ' break. At the first space once c reaches 50, the space is replaced by a newline and
            ' a three-space indent, and c restarts. Example: a 120-character reason breaks at the
            ' first space at or after the 50th character, then again about 50 characters later.
            While j < reason.Length
                c += 1
                If c >= 50 And reason(j) = " " Then
                    tstr &= NewLine & "   "
                    c = 0
                Else
                    tstr &= reason(j)
                End If
                j += 1
            End While
            ' The tooltip appears after 100 ms and stays for 10 seconds.
            _protectedTooltip.AutomaticDelay = 100
            _protectedTooltip.AutoPopDelay = 10000
            _protectedTooltip.SetToolTip(VINText, tstr)
        Else
            ' Passing Nothing removes the tooltip, and Color.Empty restores the default
            ' background.
            _protectedTooltip.SetToolTip(VINText, Nothing)
            VINText.BackColor = Color.Empty
        End If
    End Sub

    Private Sub ViewTermDocumentLinkLabel_Click(sender As Object, e As EventArgs) Handles ViewTermDocumentLinkLabel.Click
        ' The link's Tag holds the document id, converted with CInt.
        OpenDocument(CInt(CType(sender, LinkLabel).Tag), EnumsAndStructs.DocOpenSource.Grid, Nothing, False)
    End Sub

    Private Sub _LoadLookups()
        Dim sw As New Stopwatch
        sw.Start()
        Dim makes As IEnumerable(Of TitleMake) = _repo.Makes.GetAllActive
        Dim colors As List(Of TitleColor) = _repo.Colors.GetAllActive.ToList
        Dim models As IEnumerable(Of TitleModel) = _repo.Models.GetAllActive
        Dim db As New ServerDataDC
        ' Active customers are sorted by name. Rows whose Active is null count as inactive through
        ' GetValueOrDefault.
        Dim customerDcs = (From c In db.Customers Where c.Active.GetValueOrDefault).OrderBy(Function(x) x.Name()).ToList
        ' A blank customer with ID -1 goes first, so the seller and return-to combos offer an
        ' empty choice.
        customerDcs.Insert(0, New Customer With {.Address1 = "", .Address2 = "", .City = "", .CustomerID = -1, .State = "", .Zip = ""})
        Dim B As List(Of TitleBrand) = New List(Of TitleBrand)
        B.AddRange(_repo.Brands.GetAllActive())

        Me.SuspendLayout()
        ' Each combo gets its own list from ToList. Binding one list instance to two combos would
        ' share a CurrencyManager, and a selection in one combo would move the other.
        PrimaryColorCombo.DataSource = colors.OrderBy(Function(c) c.Name).ToList
        PrimaryColorCombo.DisplayMember = "CodeNameCombo"
        PrimaryColorCombo.ValueMember = "Code"

        SecondaryColorCombo.DataSource = colors.OrderBy(Function(c) c.Name).ToList
        SecondaryColorCombo.DisplayMember = "CodeNameCombo"
        SecondaryColorCombo.ValueMember = "Code"

        Dim tl = makes.OrderBy(Function(x) x.Name).ToList
        ' A row with Nothing code and name sits at the top so make can be left empty. Body type
        ' and odometer flag get the same row.
        tl.Insert(0, New TitleMake With {.Code = Nothing, .Name = Nothing})
        MakeCombo.DataSource = tl.ToList
        MakeCombo.DisplayMember = "CodeNameCombo"
        MakeCombo.ValueMember = "Code"

        SecondaryMakeCombo.DataSource = tl.ToList
        SecondaryMakeCombo.DisplayMember = "CodeNameCombo"
        SecondaryMakeCombo.ValueMember = "Code"

        Dim sl = _repo.BodyTypes.GetAllActive.OrderBy(Function(c) c.Name).ToList
        sl.Insert(0, New TitleBodyType With {.Code = Nothing, .Name = Nothing})
        BodyTypeCombo.DataSource = sl
        BodyTypeCombo.DisplayMember = "CodeNameCombo"
        BodyTypeCombo.ValueMember = "Code"
        Dim sl2 = _repo.OdometerFlags.GetAllActive.OrderBy(Function(c) c.Name).ToList
        sl2.Insert(0, New TitleOdometerFlag With {.Code = Nothing, .Name = Nothing})
        OdometerFlagCombo.DataSource = sl2.ToList
        OdometerFlagCombo.DisplayMember = "CodeNameCombo"
        OdometerFlagCombo.ValueMember = "Code"

        ModelCombo.DataSource = models.OrderBy(Function(m) m.Name).ToList
        ModelCombo.DisplayMember = "CodeNameCombo"
        ModelCombo.ValueMember = "Code"

        BrandCodeCombo.DisplayMember = "AlphaNameCombo"
        BrandCodeCombo.ValueMember = "Code"
        BrandCodeCombo.DataSource = B.OrderBy(Function(x) x.Name).ToList()


        SellerComboBox.DisplayMember = "Name"
        SellerComboBox.ValueMember = "CustomerID"
        SellerComboBox.DataSource = customerDcs.ToList()
        ReturnToComboBox.DisplayMember = "Name"
        ReturnToComboBox.ValueMember = "CustomerID"
        ReturnToComboBox.DataSource = customerDcs.ToList()
        Dim db2 = New ServerDataDC()
        ' lookup states for prior state combo
        Dim L As List(Of String) = (From s In db2.States Where s.StateID <= 52 Order By s.Abbreviation Select s.Abbreviation).ToList()
        L.Add("US") ' added the United States as the last value in the priors
        PriorStateCombo.DataSource = L

        'look up the inspection types for vin inspections
        Dim vist = (From fi In db2.FeeInputs Where fi.LookupGroup = "vin_inspections" Order By fi.SortOrder Select fi).ToList
        ' With more than one VIN inspection fee input, a type combo is shown with a blank first
        ' entry. With one or none, the simple checkbox is used instead.
        If vist.Count > 1 Then
            VinInspectionTypeComboBox.Visible = True
            VinInspectionLabel.Visible = True
            VinInspectionCheckBox.Visible = False
            vist.Insert(0, New FeeInput With {.Name = "", .Code = ""})
            VinInspectionTypeComboBox.DisplayMember = "Name"
            VinInspectionTypeComboBox.ValueMember = "Code"
            VinInspectionTypeComboBox.DataSource = vist
        Else
            VinInspectionTypeComboBox.Visible = False
            VinInspectionLabel.Visible = False
            VinInspectionCheckBox.Visible = True
            ' The no-charge checkbox moves into the hidden combo's spot, 2 pixels lower.
            NoChargeCheckbox.Left = VinInspectionTypeComboBox.Left
            NoChargeCheckbox.Top = VinInspectionTypeComboBox.Top + 2
        End If

        Me.ResumeLayout()
        sw.Stop()
        ' The load time in milliseconds is written to the debug output only.
        Debug.WriteLine("Loaded lookups in " & sw.ElapsedMilliseconds & "ms")
    End Sub
End Class
End Namespace
