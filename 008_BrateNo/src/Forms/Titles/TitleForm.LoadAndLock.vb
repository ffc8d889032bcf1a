' Loads a title into the form, adjusts the layout to the title's type, and switches the form
' between locked and editable while checking the title out and in. _LoadTitle stores the title in
' _title, changes labels and field visibility by type, locks the form, adds missing combo items
' and binds the title and its liens. The helpers read _title, so it must be assigned first.
' _UnlockForm checks the title out through _CheckOut and reloads it if it changed after
' _titleOpened, then enables editing. _LockForm disables editing and resets _titleOpened, and
' _CheckIn releases the checkout.
Imports CSA.Titles.Data
Imports CSA.Titles.Domain
Imports AlbeTec.Core.UI
Imports BrateNo.Common.POCO

Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm : Inherits BratenoFormTemplate

    Private Sub _LoadTitle(ByVal title As Title)
        ' _title is assigned before anything else because _SetFormTitle,
        ' _AddUnmatchedItemsToComboboxes and the later helpers read the field, not the parameter.
        _title = title
        SuspendLayout()
        _ChangeType(title.TitleType)
        ' Every load leaves the form locked, so editing always goes through _UnlockForm.
        _LockForm()
        _SetFormTitle()

        ' This runs before the binding below so that each code stored on the title has a matching
        ' item to select.
        _AddUnmatchedItemsToComboboxes()

        If title.TitleType = TitleTypes.Watercraft Then
            Dim watercraftForm = AppOptions.GetOptionByUser(CSA.Titles.Options.Keys.WatercraftAlpha, CurrentUser.UserID)
            ' When the user's stored option is an empty string, the form falls back to "A".
            WatercraftAlphaButtonEdit.EditValue = If(watercraftForm <> "", watercraftForm, "A")
            _SetWatercraftAlphaActive()
        End If

        TitleBinding.DataSource = _title

        ' Liens are loaded only for a persisted, unchanged title that has not loaded them yet, and
        ' only such a title gets printing and the separate create-lien button.
        If _title.ObjectState = DomainObjectStates.Unchanged AndAlso Not _title.TitleLiens.IsLoaded Then
            _title.TitleLiens.Load()
            PrintTitleApplicationBarButton.Enabled = True
            PreviewTitleApplicationBarButton.Enabled = True
            AddLienButton.Text = "Add Existing Lien "
            CreateNewLienButton.Visible = True
        Else
            CreateNewLienButton.Visible = False
            AddLienButton.Text = "Add"
        End If

        LiensBinding.DataSource = _title.TitleLiens
        ' A null or non-positive ID disables the link.
        ViewReceiptLink.Enabled = (_title.ReceiptID.HasValue AndAlso _title.ReceiptID > 0)
        ViewDocumentLink.Enabled = _title.DocID.HasValue AndAlso _title.DocID > 0

        ' Added and Detached titles cannot print until saved, and a Detached title also lets the
        ' user type its number.
        If _title.ObjectState = DomainObjectStates.Added _
        Or _title.ObjectState = DomainObjectStates.Detached Then
            SaveTool.Caption = "Save && Process"
            PrintTitleApplicationBarButton.Enabled = False
            PreviewTitleApplicationBarButton.Enabled = False

            If _title.ObjectState = DomainObjectStates.Detached Then TitleNumberTextBox.ReadOnly = False
        End If

        ' Only the Added state disables these tools and shows the save hint, so a Detached title
        ' passes True here.
        _SetPrintTooltips(_title.ObjectState <> DomainObjectStates.Added)

        If _title.RecheckVinProtected Then
            VINText.BackColor = Color.FromArgb(255, 160, 160)
            Dim reason As String = _repo.ProtectedVinProvider.GetReason(_title.VIN)
            Dim y As Integer = 0
            Dim x As Integer = 0
            Dim tipText As String = ""
            ' Wraps the reason for the tooltip: y counts characters since the last break, and a
            ' space seen once y reaches 50 is replaced by a newline plus a three-space indent. For
            ' example, if the first space at or after index 49 is at index 55, the first line ends
            ' there and the text continues indented on the next line.
            While x < reason.Length
                y += 1
                If y >= 50 And reason(x) = " " Then
                    tipText &= Environment.NewLine & "   "
                    y = 0
                Else
                    tipText &= reason(x)
                End If
                x += 1
            End While

            ' Delays are in milliseconds: the tip appears after about 100 ms and stays for 10
            ' seconds. AutoPopDelay is set after AutomaticDelay so that it overrides the value
            ' AutomaticDelay derives.
            _protectedTooltip.AutomaticDelay = 100
            _protectedTooltip.AutoPopDelay = 10000

            _protectedTooltip.SetToolTip(VINText, tipText)
        Else
            ' The form can be reloaded, so the tooltip and highlight from an earlier protected VIN
            ' are cleared here.
            _protectedTooltip.SetToolTip(VINText, Nothing)
            VINText.BackColor = Color.Empty
        End If

        _LoadReturnTo()
        _LoadSeller()
        _LoadTitleFields()
        ResumeLayout()
        ' Copies each lien's Released value into OriginalReleased, keeping the loaded value apart
        ' from later edits.
        _SetLiensOriginalRelease()
        ' _UnlockForm passes this timestamp to HasChanges to detect edits by others.
        _titleOpened = Now()
    End Sub

    ''' <summary>
    ''' When a code stored on the title is missing from a lookup list, a new item is added to the
    ''' combo's existing list with Name equal to Code. The list is then sorted by name and the combo
    ''' is rebound. For example, Make1 "XYZ" with no matching make gets the item Code "XYZ", Name
    ''' "XYZ".
    ''' </summary>
    Private Sub _AddUnmatchedItemsToComboboxes()
        Dim brands As List(Of TitleBrand) = DirectCast(BrandCodeCombo.DataSource, List(Of TitleBrand))

        ' A new title whose BrandCode is 0, with no brand coded 0, defaults to the first brand in
        ' the list.
        If brands.Any AndAlso (_title.BrandCode = 0 AndAlso _isNewTitle AndAlso Not brands.Any(Function(o) o.Code = 0)) Then
            _title.BrandCode = brands.First().Code
        ElseIf Not _isNewTitle AndAlso _title.BrandCode.HasValue AndAlso Not BrandCodeCombo.Items.Cast(Of Object)().Where(Function(x) CInt(CType(x, TitleBrand).Code) = _title.BrandCode).Any() Then

        End If

        If _title.Make1 IsNot Nothing AndAlso Not MakeCombo.Items.Cast(Of Object).Where(Function(x) CType(x, TitleMake).Code = _title.Make1).Any() Then
            Dim makes = DirectCast(MakeCombo.DataSource, List(Of TitleMake))
            makes.Add(New TitleMake With {.Code = _title.Make1, .Name = _title.Make1})
            ' DataSource is cleared before the sorted copy is assigned, and DisplayMember and
            ' ValueMember are then set again for the new binding.
            MakeCombo.DataSource = Nothing
            MakeCombo.DataSource = makes.OrderBy(Function(m) m.Name).ToList()
            MakeCombo.DisplayMember = "CodeNameCombo"
            MakeCombo.ValueMember = "Code"
        End If

        If _title.Make2 IsNot Nothing AndAlso Not SecondaryMakeCombo.Items.Cast(Of Object).Where(Function(x) CType(x, TitleMake).Code = _title.Make2).Any() Then
            Dim makes = DirectCast(SecondaryMakeCombo.DataSource, List(Of TitleMake))
            makes.Add(New TitleMake With {.Code = _title.Make2, .Name = _title.Make2})
            SecondaryMakeCombo.DataSource = Nothing
            SecondaryMakeCombo.DataSource = makes.OrderBy(Function(m) m.Name).ToList()
            SecondaryMakeCombo.DisplayMember = "CodeNameCombo"
            SecondaryMakeCombo.ValueMember = "Code"
        End If

        If _title.Body IsNot Nothing AndAlso Not BodyTypeCombo.Items.Cast(Of Object).Where(Function(x) CType(x, TitleBodyType).Code = _title.Body).Any() Then
            Dim bodies = DirectCast(BodyTypeCombo.DataSource, List(Of TitleBodyType))
            bodies.Add(New TitleBodyType With {.Code = _title.Body, .Name = _title.Body})
            BodyTypeCombo.DataSource = Nothing
            BodyTypeCombo.DataSource = bodies.OrderBy(Function(bt) bt.Name).ToList()
            BodyTypeCombo.DisplayMember = "CodeNameCombo"
            BodyTypeCombo.ValueMember = "Code"
        End If

        If _title.OdometerFlag IsNot Nothing AndAlso Not OdometerFlagCombo.Items.Cast(Of Object).Where(Function(x) CType(x, TitleOdometerFlag).Code = _title.OdometerFlag).Any() Then
            Dim odomFlags = DirectCast(OdometerFlagCombo.DataSource, List(Of TitleOdometerFlag))
            odomFlags.Add(New TitleOdometerFlag With {.Code = _title.OdometerFlag, .Name = _title.OdometerFlag})
            OdometerFlagCombo.DataSource = Nothing
            OdometerFlagCombo.DataSource = odomFlags.OrderBy(Function(od) od.Name).ToList()
            OdometerFlagCombo.DisplayMember = "CodeNameCombo"
            OdometerFlagCombo.ValueMember = "Code"
        End If
    End Sub

    Private Sub _SetPrintTooltips(enable As Boolean)
        ' An empty hint goes with enabled tools, and the save message goes with disabled ones.
        Dim hint As String = If(enable, "", "You must save the title before printing or previewing.")

        PrintTool.Enabled = enable
        PreviewTool.Enabled = enable
        PreviewTitleBarButton.Enabled = enable
        PrintTitleBarButton.Enabled = enable

        PreviewTitleBarButton.Hint = hint
        PrintTool.Hint = hint
        PreviewTool.Hint = hint
        PrintTitleBarButton.Hint = hint
    End Sub

    Private Sub _SetLiensOriginalRelease()
        For Each lien In _title.TitleLiens
            lien.OriginalReleased = lien.Released
        Next
    End Sub

    Private Sub _ChangeType(type As TitleTypes)
        Dim isAutomobile As Boolean

        Select Case type
            Case TitleTypes.Automobile
                OdometerLabel.Text = "Odometer:"
                VINLabel.Text = "VIN:"
                VinInspectionCheckBox.Text = "VIN Inspection"
                VinInspectionLabel.Text = "VIN Inspection:"

                WatercraftFieldsPanel.Visible = False
                ' The notes panel takes over the space of the hidden watercraft panel while
                ' keeping its right edge. For example, Notes Left 400 and Width 300 with
                ' Watercraft Left 250 gives Width 450 and Left 250, so the right edge stays at
                ' 700.
                NotesPanel.Width += NotesPanel.Left - WatercraftFieldsPanel.Left
                NotesPanel.Left = WatercraftFieldsPanel.Left

                isAutomobile = True
            Case TitleTypes.Watercraft
                OdometerLabel.Text = "Vessel Length:"
                VINLabel.Text = "HIN:"
                VinInspectionCheckBox.Text = "HIN Inspection"
                VinInspectionLabel.Text = "HIN Inspection:"

                isAutomobile = False
        End Select

        ' For any type other than Automobile, isAutomobile keeps its default False, so these
        ' automobile-only fields are hidden.
        SecondaryMakeLabel.Visible = isAutomobile
        SecondaryMakeCombo.Visible = isAutomobile
        OdometerFlagLabel.Visible = isAutomobile
        OdometerFlagCombo.Visible = isAutomobile
        WeightLabel.Visible = isAutomobile
        WeightText.Visible = isAutomobile
        BodyTypeLabel.Visible = isAutomobile
        BodyTypeCombo.Visible = isAutomobile
    End Sub

    Private Sub _SetFormTitle()
        ' Produces, for example, "Watercraft Title 12345", with " *" appended while the form is
        ' dirty.
        Me.Text = _title.TitleType.ToString + " Title " + _title.Number
        If _isDirty Then Me.Text = Me.Text + " *"
    End Sub

    Private Sub _UnlockForm()
        Dim checkOutInfo As CheckoutResponse = _CheckOut()

        ' When someone else holds the title, the method stops here and the form stays locked.
        If checkOutInfo.IsCheckedOut Then
            MessageBox.Show("Title is currently checked out by " & checkOutInfo.UserFullName & " on " & checkOutInfo.Workstation & ".", "Title Checked Out", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return
        End If

        'Refresh title in cases where multiple users may want to edit the same title
        If checkOutInfo.HasChanges(_titleOpened) Then
            ' Choosing Cancel returns with the form still locked.
            If MessageBox.Show("This title has been recently modified.  The title details will be refreshed before unlocking.", "Unlock Title", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            Dim titleId As Integer = _title.ID

            ' A fresh Repository replaces the cached data, and the title is reloaded by ID. That
            ' reload locks the form again, and the steps below then unlock it.
            _repo = New Repository
            _LoadTitle(titleId)
            _titleOpened = Now()
        End If

        SuspendLayout()

        LockStateManager.SetState(FormControlStates.Normal)
        _VinEnable(FormControlStates.Normal)
        ' The issued-by field stays read-only even when the form is unlocked.
        IssuedByTextBox.ReadOnly = True
        IssuedByTextBox.Enabled = False
        UnlockTool.Enabled = False
        SaveTool.Enabled = True
        CancelTool.Enabled = True
        MainPanel.Enabled = True
        TabControl1.Enabled = True
        LienRepeater.Enabled = True
        LienRepeater.ItemTemplate.Enabled = True
        ViewLienDocumentLinkLabel.Enabled = True

        If TabControl1.SelectedTab Is TabPage2 Then _ForceLienRepeaterRedraw()
        LienRepeater.Refresh()
        LienRepeater.ItemTemplate.Refresh()

        ' Marks the form dirty so that _SetFormTitle adds the " *" suffix.
        _isDirty = True
        _SetFormTitle()

        ' Unchanged and Detached titles have the EditStateManager controls disabled, and a
        ' Detached title re-enables only PagesText among them.
        If _title.ObjectState = DomainObjectStates.Unchanged Then
            EditStateManager.SetState(FormControlStates.Disabled)
        ElseIf _title.ObjectState = DomainObjectStates.Detached Then
            EditStateManager.SetState(FormControlStates.Disabled)
            PagesText.Enabled = True
        End If


        ResumeLayout()

        If _title.ObjectState = DomainObjectStates.Detached Then
            ' Detached titles start on the title number, the field _LoadTitle made editable.
            TitleNumberTextBox.Focus()
        Else
            IssueDatePicker.Focus()
        End If

    End Sub

    Private Sub _LockForm()
        SuspendLayout()
        LockStateManager.SetState(FormControlStates.Disabled)
        _VinEnable(FormControlStates.Disabled)
        UnlockTool.Enabled = True
        SaveTool.Enabled = False
        CancelTool.Enabled = False
        ResumeLayout()
        ' Locking also resets the timestamp that the change check in _UnlockForm compares against.
        _titleOpened = Now()
    End Sub

    Private Sub _CheckIn(isLocking As Boolean)
        ' A missing title or a non-positive ID has nothing checked out, so the method returns
        ' without calling the service.
        If _title Is Nothing OrElse _title.ID <= 0 Then Return
        Dim checkOutService As Services.CheckoutService = New Services.CheckoutService(SqlConnectionString)

        If isLocking Then
            ' When locking, the checkout is released by item ID and module only, without the user,
            ' machine or application details used in the other branch.
            checkOutService.CheckInByItemIdAndType(_title.ID, ModuleEnum.Titles)
        Else
            checkOutService.CheckIn(_title.ID, ModuleEnum.Titles, CurrentUser.UserID, GetMachineName(), ApplicationId)
        End If
    End Sub

    Private Function _CheckOut() As CheckoutResponse
        ' A missing or unsaved title skips the service and gets a new, empty response.
        If _title Is Nothing OrElse _title.ID <= 0 Then Return New CheckoutResponse
        Dim checkOutService As Services.CheckoutService = New Services.CheckoutService(SqlConnectionString)

        'Check if its already checked out
        Dim response As CheckoutResponse = checkOutService.IsCheckedOut(_title.ID, ModuleEnum.Titles, CurrentUser.UserID, GetMachineName(), ApplicationId)
        ' The checkout is taken only when none exists. The returned response describes the state
        ' found before this call, which is what _UnlockForm inspects.
        If Not response.IsCheckedOut Then
            checkOutService.CheckOut(_title.ID, ModuleEnum.Titles, CurrentUser.UserID, GetMachineName(), ApplicationId)
        End If

        Return response
    End Function
End Class

End Namespace
