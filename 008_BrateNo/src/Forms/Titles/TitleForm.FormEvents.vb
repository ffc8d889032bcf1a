' Event handlers for the title editing form. They prompt to save on close, switch tabs and copy
' data from the previous title with Ctrl shortcuts, and run the print, preview, unlock, save and
' cancel toolbar actions. They also fill city and state from a five-digit zip, toggle and delete
' liens, and filter typed input. _isDirty decides whether closing asks to save, and _CheckIn runs
' only once a close or cancel goes ahead. While the Unlock tool is enabled, copying previous liens
' and deleting liens are refused with a beep.
Imports System.ComponentModel
Imports CSA.Titles
Imports CSA.Titles.Domain
Imports CSA.Titles.Data
Imports BrateNo.Security
Imports BrateNo.Security.EncryptDecrypt

Imports CSA.Titles.Jobs.JobStatusNotification
Imports BrateNoNotificationModule

Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm
    Inherits BratenoFormTemplate

#Region "Standard Header Stuff"
    Private _action As TitleActionTypes = TitleActionTypes.Edit
    ''' <summary>
    ''' Read by FormClosing to decide whether to ask about saving; CancelTool resets it to False
    ''' before reloading a clean title.
    ''' </summary>
    Private _isDirty As Boolean = False

    ''' <summary>
    ''' Used to delete attached liens; CancelTool replaces it with a new instance before reloading,
    ''' so the reload does not go through the earlier repository.
    ''' </summary>
    Private _repo As New CSA.Titles.Data.Repository()

    Private _sellerChanged As Boolean = False
    Private _returnToChanged As Boolean = False

    ''' <summary>
    ''' Lazily built on first read and then cached in _parties for the life of the form, sorted by
    ''' PartyName, with a blank entry at index 0 so a lookup can show no party.
    ''' </summary>
    Private ReadOnly Property Parties() As List(Of PartyLookup)
        Get
            If _parties Is Nothing Then
                Using l As New ServerDataDC
                    ' ToList runs the query while the data context is still open; a deferred query
                    ' would run only after the Using block had disposed it.
                    _parties = (From p In l.PartyLookups Order By p.PartyName).ToList()
                    _parties.Insert(0, New PartyLookup() With {.PartyName = ""})
                End Using
            End If
            Return _parties
        End Get
    End Property

    Private _isNewTitle As Boolean = False
#End Region

    ''' <summary>
    ''' The null-value setting indexes the combo's SelectedValue binding, so it must come after
    ''' InitializeComponent and the binding setup.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _BindShownValuesOneWay()
        ' A blank flag is stored as Nothing (.NET's default for a String; Mono's Binding stores DBNull and throws).
        OdometerFlagCombo.DataBindings("SelectedValue").DataSourceNullValue = Nothing
        _LoadLookups()
    End Sub

    ''' <summary>
    ''' BrandCodeCombo_SelectedIndexChanged ignores selection changes while this is True, so filling
    ''' the combo does not rewrite the title's brand fields.
    ''' </summary>
    Public Property IsBinding() As Boolean

    ''' <summary>
    ''' Checking restores the date saved the last time the box was unchecked, or uses the current
    ''' time; e.g. release date D, uncheck, then recheck gives back D. Unchecking a lien with a
    ''' termination document asks first, and answering No keeps it released with its date untouched.
    ''' </summary>
    Private Sub ReleasedCheckBox_Click(sender As Object, e As EventArgs) Handles ReleasedCheckBox.Click
        Dim lien As TitleLien = LiensBinding.Current
        If CType(sender, CheckBox).Checked Then
            If lien.OriginalReleaseDate IsNot Nothing Then
                lien.ReleaseDateTime = lien.OriginalReleaseDate
            Else
                lien.ReleaseDateTime = Now()
            End If
            lien.Released = True
        Else
            If lien.HasTermDoc Then
                If MessageBox.Show("Are you sure you want to remove the termination from this lien?", "Remove Release",
                              MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    lien.Released = True
                    Exit Sub
                End If
            End If
            ' The current date is kept in OriginalReleaseDate before clearing, so a later recheck
            ' can restore it.
            If lien.ReleaseDateTime IsNot Nothing Then
                lien.OriginalReleaseDate = lien.ReleaseDateTime
            End If
            lien.Released = False
            lien.ReleaseDateTime = Nothing
        End If
    End Sub

#Region "Form"

    ''' <summary>
    ''' Yes saves and keeps the form open if _SaveTitle returns False; No closes without saving;
    ''' Cancel keeps the form open. A form with no changes skips the prompt.
    ''' </summary>
    Private Sub TitleForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If _isDirty Then
            Dim d = MessageBox.Show("Do you want to save the changes you made to this title?", "Save changes?",
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

            Select Case d
                Case DialogResult.Yes
                    If Not _SaveTitle() Then
                        e.Cancel = True
                    End If

                Case DialogResult.No

                Case DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If

        ' _CheckIn(False) is skipped whenever the close is cancelled, so a form that stays open is
        ' not checked in.
        If Not e.Cancel Then _CheckIn(False)
    End Sub

    ''' <summary>
    ''' Ctrl+1, Ctrl+2 and Ctrl+3 select tabs 0 to 2. Ctrl+plus copies the previous liens only when
    ''' tab 1 is selected and the tab control itself has focus.
    ''' </summary>
    Private Sub TitleForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.D1
                    TabControl1.SelectedIndex = 0
                Case Keys.D2
                    TabControl1.SelectedIndex = 1
                Case Keys.D3
                    TabControl1.SelectedIndex = 2

                Case Keys.Add, Keys.Oemplus  'holding down Ctrl and hitting the Add/Plus key copies the previous liens
                    If TabControl1.SelectedIndex = 1 And TabControl1.Focused Then
                        Try
                            ' An enabled Unlock tool means editing is not allowed, so the copy is
                            ' refused; any exception from the copy also ends in a beep.
                            If UnlockTool.Enabled Then
                                Beep()
                            Else
                                _CopyPreviousLiens()
                            End If
                        Catch ex As Exception
                            Beep()
                        End Try
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' NullValue = String.Empty shows a Nothing value in these bound numeric fields as blank text,
    ''' instead of some other placeholder.
    ''' </summary>
    Private Sub TitleForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        WeightText.DataBindings.Item(0).NullValue = String.Empty
        YearText.DataBindings.Item(0).NullValue = String.Empty
        OdometerText.DataBindings.Item(0).NullValue = String.Empty
        FactoryPriceText.DataBindings.Item(0).NullValue = String.Empty

        ' CopyTextBox_KeyDown picks the section from the control's Name prefix, so SellerComboBox
        ' copies the seller section and ReturnedDatePicker and ReturnToComboBox the return
        ' section. Renaming a control changes what it copies.
        AddHandler OwnerTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler Owner2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerAddress1TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerAddress2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerCityTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerStateTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler OwnerZipCodeTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler Seller2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerAddress1TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerAddress2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerCityTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerStateTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerZipCodeTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler TrustLine1TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler TrustLine2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler TrustLine3TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler TrustLine4TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToAddress1TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToAddress2TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToAddress3TextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToCityTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToStateTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToZipCodeTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnedDatePicker.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToPhoneNumberTextBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler SellerComboBox.KeyDown, AddressOf CopyTextBox_KeyDown
        AddHandler ReturnToComboBox.KeyDown, AddressOf CopyTextBox_KeyDown

        ' The no-charge option is shown only to users with the "no_charge_item" right.
        NoChargeCheckbox.Visible = CurrentUser.HasRights("no_charge_item")


    End Sub

    Private _protectedTooltip As New ToolTip()

#End Region

#Region "Toolbars"

    ''' <summary>
    ''' Cancelled is checked before Surrendered, so a title that is both shows the cancelled
    ''' message. This handler serves both the toolbar tool and the title bar button.
    ''' </summary>
    Private Sub PreviewTool_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewTool.ItemClick, PreviewTitleBarButton.ItemClick
        If _title.Cancelled = True Then
            MessageBox.Show("Cancelled titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf _title.Surrendered = True Then
            MessageBox.Show("Surrendered titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            _PreviewTitle()
        End If
    End Sub

    Private Sub PrintTool_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintTool.ItemClick, PrintTitleBarButton.ItemClick
        If _title.Cancelled = True Then
            MessageBox.Show("Cancelled titles cannot be printed.", "Print Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf _title.Surrendered = True Then
            MessageBox.Show("Surrendered titles cannot be printed.", "Print Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The printer comes from the TitlePrinter option and the copy count from
            ' _GetTitlePrintCopies.
            _PrintTitle(_GetPrinterName(CSA.Titles.Options.Keys.TitlePrinter), _GetTitlePrintCopies())
        End If
    End Sub

    Private Sub UnlockTool_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UnlockTool.ItemClick
        ' Unlocking needs the "tl_edit" right; otherwise only the insufficient-rights message is
        ' shown.
        If CurrentUser.HasRights("tl_edit") Then
            _UnlockForm()
        Else
            InsRightsMessage()
        End If
    End Sub

    Private Sub SaveTool_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveTool.ItemClick
        ' The result of _SaveTitle is ignored here; a failed save simply leaves the form open and
        ' dirty.
        _SaveTitle()
    End Sub

    ''' <summary>
    ''' New and Dirty titles close the form, which goes through FormClosing and its save prompt when
    ''' _isDirty is set. A Clean title is checked in, locked and reloaded by ID in place. Any other
    ''' state does nothing.
    ''' </summary>
    Private Sub CancelTool_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CancelTool.ItemClick
        Select Case _title.ObjectState
            Case DomainObjectStates.New
                Me.Close()
            Case DomainObjectStates.Clean
                _CheckIn(True)
                _LockForm()
                ' Lets pending window messages from locking be processed before the title is
                ' reloaded.
                Application.DoEvents()
                _repo = New Repository()
                _isDirty = False
                _SetFormTitle()
                _LoadTitle(_title.ID)
            Case DomainObjectStates.Dirty
                Me.Close()
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Fills in only when the text is exactly five characters and the title's city and state are
    ''' both blank, so an address already entered is never overwritten. The city is cut to 20
    ''' characters; e.g. a 25-character city keeps its first 20. Nothing changes if the lookup
    ''' returns a blank city.
    ''' </summary>
    Private Sub OwnerZipText_TextChanged(sender As Object, e As EventArgs) Handles OwnerZipCodeTextBox.TextChanged
        Dim s As String = OwnerZipCodeTextBox.Text
        If s.Length = 5 AndAlso String.IsNullOrWhiteSpace(_title.OwnerCity) AndAlso String.IsNullOrWhiteSpace(_title.OwnerState) Then

            Dim cs = GetCityStateFromZip(s)
            If Not String.IsNullOrWhiteSpace(cs.City) Then
                _title.OwnerCity = cs.City.Substring(0, If(cs.City.Length > 20, 20, cs.City.Length))
                _title.OwnerState = cs.State
                _title.OwnerZip = s
                ' Moves the caret to the end of the zip after the bound values change.
                OwnerZipCodeTextBox.SelectionStart = s.Length
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the owner handler, this reads and writes the seller text boxes directly rather than
    ''' the title object, with the same 20-character city limit.
    ''' </summary>
    Private Sub SellerZipText_TextChanged(sender As Object, e As EventArgs) Handles SellerZipCodeTextBox.TextChanged
        Dim s As String = SellerZipCodeTextBox.Text
        If s.Length = 5 AndAlso String.IsNullOrWhiteSpace(SellerCityTextBox.Text) AndAlso String.IsNullOrWhiteSpace(SellerStateTextBox.Text) Then

            Dim cs = GetCityStateFromZip(s)
            If Not String.IsNullOrWhiteSpace(cs.City) Then
                SellerCityTextBox.Text = cs.City.Substring(0, If(cs.City.Length > 20, 20, cs.City.Length))
                SellerStateTextBox.Text = cs.State
                SellerZipCodeTextBox.SelectionStart = s.Length
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the seller zip, but the return-to city may keep up to 30 characters.
    ''' </summary>
    Private Sub ReturnToZipText_TextChanged(sender As Object, e As EventArgs) Handles ReturnToZipCodeTextBox.TextChanged
        Dim s As String = ReturnToZipCodeTextBox.Text
        If s.Length = 5 AndAlso String.IsNullOrWhiteSpace(ReturnToCityTextBox.Text) AndAlso String.IsNullOrWhiteSpace(ReturnToStateTextBox.Text) Then

            Dim cs = GetCityStateFromZip(s)
            If Not String.IsNullOrWhiteSpace(cs.City) Then
                ReturnToCityTextBox.Text = cs.City.Substring(0, If(cs.City.Length > 30, 30, cs.City.Length))
                ReturnToStateTextBox.Text = cs.State
                ReturnToZipCodeTextBox.SelectionStart = s.Length
            End If
        End If
    End Sub

    Private Sub ViewReceiptLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ViewReceiptLink.LinkClicked
        Dim rid = _title.ReceiptID
        ' A receipt opens only for a positive ID; Nothing or 0 does nothing.
        If rid.HasValue AndAlso rid.Value > 0 Then
            OpenReceipt(rid)
        End If
    End Sub

    Private Sub ViewDocumentLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles ViewDocumentLink.LinkClicked
        Dim did = _title.DocID
        ' As with receipts, only a positive document ID is opened, with DocOpenSource.Grid as the
        ' source.
        If did.HasValue AndAlso did.Value > 0 Then
            OpenDocument(did, DocOpenSource.Grid, Nothing, False)
        End If
    End Sub

    Private Sub StatusLabel_BindingContextChanged(sender As Object, e As EventArgs) Handles StatusLabel.BindingContextChanged
        ' Exactly "Active" turns green, any status beginning with "Surrendered" steel blue, and
        ' any other non-blank status pink. A missing title or blank status leaves the colour
        ' unchanged.
        If _title IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(_title.Status) Then
            If _title.Status = "Active" Then
                StatusLabel.BackColor = Color.PaleGreen
            ElseIf _title.Status.StartsWith("Surrendered") Then
                StatusLabel.BackColor = Color.LightSteelBlue
            Else
                StatusLabel.BackColor = Color.Pink
            End If
        End If
    End Sub

    Private Sub NewUsedToggle_Click(sender As Object, e As EventArgs) Handles NewUsedToggle.Click
        _ToggleNewness()
    End Sub

    ''' <summary>
    ''' Highlights button 0 when the title is new and button 1 when it is used; the other button is
    ''' set back to WhiteSmoke.
    ''' </summary>
    Private Sub NewUsedToggle_EditValueChanged(sender As Object, e As EventArgs) Handles NewUsedToggle.EditValueChanged
        If _title IsNot Nothing Then
            Dim top, bottom As DevExpress.XtraEditors.Controls.EditorButton
            If _title.IsNew Then
                top = NewUsedToggle.Properties.Buttons(0)
                bottom = NewUsedToggle.Properties.Buttons(1)
            Else
                top = NewUsedToggle.Properties.Buttons(1)
                bottom = NewUsedToggle.Properties.Buttons(0)
            End If
            top.Appearance.BackColor = Color.LightSkyBlue
            bottom.Appearance.BackColor = Color.WhiteSmoke
        End If
    End Sub

    Private Sub NewUsedToggle_KeyDown(sender As Object, e As KeyEventArgs) Handles NewUsedToggle.KeyDown
        If e.KeyCode = Keys.Left OrElse
           e.KeyCode = Keys.Right OrElse
           e.KeyCode = Keys.Space OrElse
           e.KeyCode = Keys.Return Then
            ' Left, Right, Space and Return each flip new/used once and are marked handled, so
            ' they do no other work on the control.
            _ToggleNewness()
            e.Handled = True
        End If
    End Sub

    Private Sub BrandCodeCombo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BrandCodeCombo.SelectedIndexChanged
        If Not Me.IsBinding Then
            Dim b = CType(BrandCodeCombo.SelectedItem, TitleBrand)
            ' A selection counts only when its AlphaNameCombo is not blank and a title is loaded.
            If b IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(b.AlphaNameCombo) AndAlso _title IsNot Nothing Then
                _title.BrandCode = b.Code

                ' Collects every brand name in the combo; the loop requires each item to be a
                ' TitleBrand.
                Dim brands As New List(Of String)
                For Each i As TitleBrand In BrandCodeCombo.Items
                    brands.Add(i.Name)
                Next

                ' The Branded text is replaced only when it is empty or is exactly one of the
                ' brand names. Free text matching no brand is kept, while a previous brand's name
                ' gives way to the new one.
                If _title.Branded Is Nothing OrElse _title.Branded = "" OrElse BrandedTextBox.Text = "" OrElse brands.Where(Function(x) x = BrandedTextBox.Text).Any Then
                    _title.Branded = b.Name
                    BrandedTextBox.Text = _title.Branded
                End If

                ' BrandAlpha is updated for every accepted selection, even when the Branded text
                ' is kept.
                _title.BrandAlpha = b.Alpha
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reformats the typed text with AutoFormatDate when focus leaves; it never cancels validation.
    ''' </summary>
    Private Sub LienReleasedDateText_Validating(sender As Object, e As CancelEventArgs) Handles LienReleasedDateText.Validating
        Dim d As String
        Dim t As TextBox = CType(sender, TextBox)

        d = AutoFormatDate(t.Text)
        t.Text = d
    End Sub

    Private Sub LienRepeater_DeletingItems(sender As Object, e As Microsoft.VisualBasic.PowerPacks.DataRepeaterAddRemoveItemsCancelEventArgs) Handles LienRepeater.DeletingItems
        ' While the form is locked, the repeater's delete is cancelled with a beep.
        If UnlockTool.Enabled Then
            e.Cancel = True
            Beep()
            Return
        End If

        Dim lien As TitleLien = CType(LiensBinding.Current, TitleLien)

        ' A lien already tracked by the context is deleted through the repository and the
        ' repeater's own removal is cancelled. A detached lien is left for the repeater to remove.
        If lien.EntityState <> EntityState.Detached Then
            _repo.Titles.DeleteLien(lien)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same cancelled and surrendered checks as the title print. The application printer option is
    ''' used, and _PrintApplication gets False here and True in the preview handler.
    ''' </summary>
    Private Sub PrintTitleApplicationBarButton_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintTitleApplicationBarButton.ItemClick
        If _title.Cancelled = True Then
            MessageBox.Show("Cancelled titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf _title.Surrendered = True Then
            MessageBox.Show("Surrendered titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim printerName As String = _GetPrinterName(CSA.Titles.Options.Keys.ApplicationPrinter)
            _PrintApplication(False, printerName)
        End If
    End Sub

    Private Sub PreviewTitleApplicationBarButton_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewTitleApplicationBarButton.ItemClick
        If _title.Cancelled = True Then
            MessageBox.Show("Cancelled titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf _title.Surrendered = True Then
            MessageBox.Show("Surrendered titles cannot be printed.", "Preview Title", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Dim printerName As String = _GetPrinterName(CSA.Titles.Options.Keys.ApplicationPrinter)
            _PrintApplication(True, printerName)
        End If
    End Sub

    Private Sub CopyTextBox_KeyDown(sender As Object, e As KeyEventArgs)
        ' Both the main and numeric-keypad plus keys count. The section is chosen by name prefix
        ' (Owner, Seller, Trust, Return); other names do nothing, and a failing copy beeps.
        If (e.Control And e.KeyCode = Keys.Oemplus) Or (e.Control And e.KeyCode = Keys.Add) Then  'holding down Ctrl and hitting the Add/Plus key copies from the previous title
            Try

                Dim textName = CType(sender, Control).Name
                If textName.StartsWith("Owner") Then
                    _CopyFromPrevious("owner")
                ElseIf textName.StartsWith("Seller") Then
                    _CopyFromPrevious("seller")
                ElseIf textName.StartsWith("Trust") Then
                    _CopyFromPrevious("trust")
                ElseIf textName.StartsWith("Return") Then
                    _CopyFromPrevious("return")
                End If
            Catch ex As Exception
                Beep()
            End Try
        End If
    End Sub

    Private Sub ViewDetailsBarButton_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ViewDetailsBarButton.ItemClick
        ' Opens the event details for this title as a non-modal window owned by this form, centred
        ' on screen.
        Dim DocInfoView As New frmDocInfo(EventLogItemType.Title, _title.ID, Nothing)
        DocInfoView.StartPosition = FormStartPosition.CenterScreen
        DocInfoView.Show(Me)

    End Sub

#Region "Set Caret With Validating Controls"

    Private Sub PagesText_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PagesText.KeyPress
        ' Accepts only digits, Backspace (Keys.Back) and character 127; every other key press is
        ' swallowed.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(Keys.Back) Or e.KeyChar = ChrW(127))
    End Sub
    Private Sub LienPagesTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LienPagesTextBox.KeyPress
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = Convert.ToChar(Keys.Back) Or e.KeyChar = ChrW(127))
    End Sub

#End Region

#Region "Set SelectedIndex and Nothing On Leave of Invalid Entries"
    ''' <summary>
    ''' Blank text clears the selection. Otherwise FindString selects the first item whose text
    ''' starts with the typed text, ignoring case. When nothing matches, the index stays -1 and the
    ''' text is cleared, so a blank flag reaches the bound title as Nothing.
    ''' </summary>
    Private Sub Combo_Leave(sender As Object, e As EventArgs) Handles OdometerFlagCombo.Leave
        Dim cbo As ComboBox = CType(sender, ComboBox)
        If cbo.Text = "" Then
            cbo.SelectedIndex = -1
        Else
            cbo.SelectedIndex = cbo.FindString(cbo.Text)
        End If
        If cbo.SelectedIndex = -1 Then
            cbo.Text = ""
        End If
    End Sub
#End Region

End Class
End Namespace
