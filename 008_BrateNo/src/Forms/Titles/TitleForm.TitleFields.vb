' Moves title data between the form's editors and the `_title` object. The `_Load*` methods copy
' title fields into controls, and the `_Set*` methods copy control contents back. `_GetComboValue`
' and `_SetComboValue` match typed text against list items. `NewTitle` and `NewTitleFromPrevious`
' build a title, pass it to `_LoadTitle`, unlock the form and apply the copy-to defaults. The load
' and set helpers do nothing while `_title` is Nothing, so a title must be created or loaded
' before they run.
Imports Services
Imports Services.UtilityFunctions
Imports CSA.Titles.Data
Imports CSA.Titles.Domain
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Container

Namespace BrateNo.Forms.Titles
Partial Public Class TitleForm
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Any value other than "A", including empty, becomes "A"; "A" becomes "#". The button colours
    ''' are then refreshed and the choice is saved as an option keyed by the current user's ID.
    ''' </summary>
    Private Sub _ToggleWatercraftAlpha()
        If WatercraftAlphaButtonEdit.EditValue = "A" Then
            WatercraftAlphaButtonEdit.EditValue = "#"
        Else
            WatercraftAlphaButtonEdit.EditValue = "A"
        End If
        _SetWatercraftAlphaActive()
        AppOptions.SetOptionByUser(CSA.Titles.Options.Keys.WatercraftAlpha, CurrentUser.UserID, WatercraftAlphaButtonEdit.EditValue, Nothing)

    End Sub

    ''' <summary>
    ''' Button 0 is highlighted when the value is "A", button 1 otherwise, and the other button is
    ''' greyed, so the editor needs at least two buttons.
    ''' </summary>
    Private Sub _SetWatercraftAlphaActive()
        Dim AActivate As EditorButton
        Dim AInActivate As EditorButton
        If WatercraftAlphaButtonEdit.EditValue = "A" Then
            AActivate = WatercraftAlphaButtonEdit.Properties.Buttons(0)
            AInActivate = WatercraftAlphaButtonEdit.Properties.Buttons(1)
        Else
            AActivate = WatercraftAlphaButtonEdit.Properties.Buttons(1)
            AInActivate = WatercraftAlphaButtonEdit.Properties.Buttons(0)
        End If
        AActivate.Appearance.BackColor = Drawing.Color.LightSkyBlue
        AInActivate.Appearance.BackColor = Drawing.Color.WhiteSmoke
    End Sub

    Private Sub _LoadReturnTo()
        If _title Is Nothing Then
            Exit Sub
        End If
        ' Prefix matching without keeping to the list, so an unmatched name stays in the box as
        ' typed.
        _SetComboValue(ReturnToComboBox, _title.LongReturn, False, False)
        ReturnToAddress1TextBox.Text = _title.ReturnToAddress1
        ReturnToAddress2TextBox.Text = _title.ReturnToAddress2
        ReturnToAddress3TextBox.Text = _title.ReturnToAddress3
        ReturnToZipCodeTextBox.Text = _title.ReturnToZip
        ReturnToCityTextBox.Text = _title.ReturnToCity
        ReturnToStateTextBox.Text = _title.ReturnToState
        ReturnToPhoneNumberTextBox.Text = _title.ReturnToPhone
        ' A null flag counts as unchecked.
        ReturnToMailedRadioButton.Checked = If(_title.ReturnedByMail, False)
        ReturnToInPersonRadioButton.Checked = If(_title.ReturnedInPerson, False)
        ReturnedDatePicker.Date = _title.ReturnDate
    End Sub

    Private Sub _LoadSeller()
        If _title Is Nothing Then
            Exit Sub
        End If
        ' Exact matching is forced here; a match whose text differs from the stored name after
        ' trimming is dropped and the raw name is shown instead.
        _SetComboValue(SellerComboBox, _title.SellerName, False, True)
        Seller2TextBox.Text = _title.SellerName2
        SellerAddress1TextBox.Text = _title.SellerAddress1
        SellerAddress2TextBox.Text = _title.SellerAddress2
        SellerCityTextBox.Text = _title.SellerCity
        SellerStateTextBox.Text = _title.SellerState
        SellerZipCodeTextBox.Text = _title.SellerZip
    End Sub

    Private Sub _SetReturnTo()
        If _title Is Nothing Then
            Exit Sub
        End If
        ' The combo's displayed text is stored, not its SelectedValue.
        _title.LongReturn = ReturnToComboBox.Text
        _title.ReturnToAddress1 = ReturnToAddress1TextBox.Text
        _title.ReturnToAddress2 = ReturnToAddress2TextBox.Text
        _title.ReturnToAddress3 = ReturnToAddress3TextBox.Text
        _title.ReturnToZip = ReturnToZipCodeTextBox.Text
        _title.ReturnToCity = ReturnToCityTextBox.Text
        _title.ReturnToState = ReturnToStateTextBox.Text
        _title.ReturnToPhone = ReturnToPhoneNumberTextBox.Text
        _title.ReturnedByMail = ReturnToMailedRadioButton.Checked
        _title.ReturnedInPerson = ReturnToInPersonRadioButton.Checked
        _title.ReturnDate = ReturnedDatePicker.Date
    End Sub

    Private Sub _SetSeller()
        If _title Is Nothing Then
            Exit Sub
        End If
        ' Like the return-to name, the seller name comes from the combo's displayed text.
        _title.LongSeller = SellerComboBox.Text
        _title.SellerName2 = Seller2TextBox.Text
        _title.SellerAddress1 = SellerAddress1TextBox.Text
        _title.SellerAddress2 = SellerAddress2TextBox.Text
        _title.SellerCity = SellerCityTextBox.Text
        _title.SellerState = SellerStateTextBox.Text
        _title.SellerZip = SellerZipCodeTextBox.Text
    End Sub

    Private Sub _SetTitleFields()

        If _title Is Nothing Then
            Exit Sub
        End If

        ' The typed time is normalised first so that the parse check below sees the formatted
        ' form.
        IssueTimeTextBox.Text = AutoFormatTime(IssueTimeTextBox.Text, True)
        ' The time is validated by appending it to today's date; if valid, it is joined to the
        ' picker's day, e.g. the picked day plus "14:30" gives that day at 14:30, and the picker
        ' is updated to match.
        If IsDate(IssueDatePicker.Date) And IsDate(Now.ToShortDateString & " " & IssueTimeTextBox.Text) Then
            _title.IssueDate = CDate(IssueDatePicker.Date.Value.ToShortDateString & " " & IssueTimeTextBox.Text)
            IssueDatePicker.Date = _title.IssueDate
        End If

        _title.PurchaseDate = PurchaseDatePicker.Date
        ' When the time was valid the picker already holds the combined date and time; otherwise
        ' the picker's own value is kept.
        _title.IssueDate = IssueDatePicker.Date
        ' Of these combos only ModelCombo is outside the name list in `_GetComboValue`, so its
        ' free text is the only one cut to its length (5); the others are resolved against their
        ' lists.
        _title.Make1 = _GetComboValue(MakeCombo, 6)
        _title.Make2 = _GetComboValue(SecondaryMakeCombo, 6)
        _title.Body = _GetComboValue(BodyTypeCombo, 6)
        _title.Color1 = _GetComboValue(PrimaryColorCombo, 5)
        _title.Color2 = _GetComboValue(SecondaryColorCombo, 5)
        _title.Model = _GetComboValue(ModelCombo, 5)
        ' These four read SelectedValue directly, so free text typed into them is not stored.
        _title.VesselType = VesselCombo.SelectedValue
        _title.HullType = HullCombo.SelectedValue
        _title.PropType = PropulsionCombo.SelectedValue
        _title.EngineType = EngineCombo.SelectedValue

    End Sub

    Private Sub _LoadTitleFields()
        If _title Is Nothing Then
            Exit Sub
        End If
        PurchaseDatePicker.Date = _title.PurchaseDate
        IssueDatePicker.Date = _title.IssueDate
        ' A stored title shows the pages of its recorded document (the receipt recorded it with the pages typed).
        If _title.DocID.HasValue Then
            Using dc As New ServerDataDC
                ' Appending "" turns a missing document or null page count into an empty string.
                PagesText.Text = (From d In dc.Documents Where d.DocID = _title.DocID Select d.Pages).FirstOrDefault() & ""
            End Using
        End If
        _SetComboValue(MakeCombo, _title.Make1, False, False)
        _SetComboValue(SecondaryMakeCombo, _title.Make2, False, False)
        _SetComboValue(BodyTypeCombo, _title.Body, False, False)
        _SetComboValue(PrimaryColorCombo, _title.Color1, False, False)
        _SetComboValue(SecondaryColorCombo, _title.Color2, False, False)
        _SetComboValue(ModelCombo, _title.Model, False, False)
        ' Val keeps the leading number and CInt drops padding, so "03" selects "3" and empty or
        ' non-numeric text selects "0".
        VesselCombo.SelectedValue = CInt(Val(_title.VesselType)).ToString
        HullCombo.SelectedValue = CInt(Val(_title.HullType)).ToString
        PropulsionCombo.SelectedValue = CInt(Val(_title.PropType)).ToString
        EngineCombo.SelectedValue = CInt(Val(_title.EngineType)).ToString
    End Sub

    ''' <summary>
    ''' With a selection, its value is returned. The named combos resolve their text by prefix with
    ''' keepToList set, so unmatched text is cleared and no list value results. Other combos return
    ''' their raw text cut to maxLength, e.g. "Outboard" with 5 gives "Outbo".
    ''' </summary>
    Private Function _GetComboValue(ByRef currentCombo As ComboBox, maxLength As Integer) As String
        If currentCombo.SelectedIndex >= 0 Then
            Return CStr(currentCombo.SelectedValue)
        Else
            If currentCombo.Name = "MakeCombo" Or currentCombo.Name = "SecondaryMakeCombo" Or currentCombo.Name = "BodyTypeCombo" Or currentCombo.Name = "PrimaryColorCombo" Or currentCombo.Name = "SecondaryColorCombo" Or currentCombo.Name = "VesselCombo" Or currentCombo.Name = "HullCombo" Or currentCombo.Name = "PropulsionCombo" Or currentCombo.Name = "EngineCombo" Then
                _SetComboValue(currentCombo, currentCombo.Text, True, False)
                Return CStr(currentCombo.SelectedValue)
            Else
                Return If(currentCombo.Text.Length > maxLength, currentCombo.Text.Substring(0, maxLength), currentCombo.Text)
            End If
        End If
    End Function

    ''' <summary>
    ''' Empty or Nothing clears both selection and text. Otherwise the list is searched by prefix,
    ''' or by exact text when forceExactValue is set.
    ''' </summary>
    Private Sub _SetComboValue(ByRef currentCombo As ComboBox, value As String, Optional keepToList As Boolean = False, Optional forceExactValue As Boolean = False)
        If value & "" = "" Then
            currentCombo.SelectedIndex = -1
            currentCombo.Text = ""
        Else
            If forceExactValue Then
                currentCombo.SelectedIndex = currentCombo.FindStringExact(value)
            Else
                currentCombo.SelectedIndex = currentCombo.FindString(value)
            End If
            ' No match: keepToList blanks the box, otherwise the raw value is shown unselected.
            If currentCombo.SelectedIndex = -1 Then
                currentCombo.Text = If(keepToList, "", value)
            Else
                ' Only with forceExactValue: if the found item's text still differs from the value
                ' after trimming, the selection is dropped in favour of the raw value.
                If currentCombo.Text.Trim <> value.Trim And forceExactValue Then
                    currentCombo.SelectedIndex = -1
                    currentCombo.Text = value
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a blank title with a caller-supplied number and object state and fixed defaults.
    ''' Unlike the other overload, it leaves IssueDate unset.
    ''' </summary>
    Public Sub NewTitle(type As TitleTypes, titleNumber As String, objectState As DomainObjectStates)
        _isNewTitle = True
        _title = New Title
        _title.TitleType = type
        _title.Number = titleNumber
        _title.NoCharge = False
        _title.Country = "USA"
        _title.BrandCode = 0
        _title.ObjectState = objectState
        _title.IssuedBy = CurrentUser.UserID
        Dim defaultPages As Integer = Val(AppOptions.GetOption(CSA.Titles.Options.Keys.DefaultPages))
        ' The default page count applies only when the option parses to a positive number.
        ' `_LoadTitleFields` overwrites it only when the title has a DocID.
        If defaultPages > 0 Then PagesText.Text = defaultPages
        _isDirty = True
        ' `_title` and the newness are set before `_LoadTitle` so the form is filled from the
        ' finished defaults.
        _SetNewness(NewUsedTypes.Used)
        _LoadTitle(_title)
        _UnlockForm()
        _SetCopyTo()
    End Sub

    Public Sub NewTitle(type As TitleTypes)
        _isNewTitle = True
        _title = New Title
        _title.TitleType = type
        _title.IssueDate = Now
        _title.NoCharge = False
        ' The number holds this literal placeholder text instead of a real title number.
        _title.Number = "< - auto - >"
        _title.Country = "USA"
        _title.BrandCode = 0
        _title.IssuedBy = CurrentUser.UserID
        Dim defaultPages As Integer = Val(AppOptions.GetOption(CSA.Titles.Options.Keys.DefaultPages))
        If defaultPages > 0 Then PagesText.Text = defaultPages
        _isDirty = True
        _SetNewness(NewUsedTypes.Used)
        _LoadTitle(_title)
        _UnlockForm()
        _SetCopyTo()
    End Sub

    Private Sub _SetCopyTo()
        ' The box is checked only when the option is exactly "yes".
        CopyToReturnCheckBox.Checked = AppOptions.GetOption(CSA.Titles.Options.Keys.DefaultCheckSameAsOwner) = "yes"
        Dim copyReturnFrom As String = AppOptions.GetOption(CSA.Titles.Options.Keys.CopyReturnFrom)
        ' An empty option falls back to "Owner".
        ReturnSameAsComboBox.Text = If(copyReturnFrom = "", "Owner", copyReturnFrom)
    End Sub

    ''' <summary>
    ''' Fetches the previous title and has the repository derive a transfer, in-lieu-of or duplicate
    ''' title from it. The result is handed to `_LoadTitle` rather than assigned to `_title` here.
    ''' </summary>
    Public Sub NewTitleFromPrevious(previousTitleId As Integer, action As TitleActionTypes)
        _isNewTitle = True
        _previousTitle = _repo.Titles.GetByID(previousTitleId)
        _action = action

        Dim createdTitle As Title = Nothing
        Dim defaultPages As Integer = Val(AppOptions.GetOption(CSA.Titles.Options.Keys.DefaultPages))
        If defaultPages > 0 Then PagesText.Text = defaultPages
        Select Case action
            Case TitleActionTypes.Transfer
                createdTitle = _repo.Titles.CreateTransfer(_previousTitle)
            Case TitleActionTypes.InLieuOf
                createdTitle = _repo.Titles.CreateInLieuOf(_previousTitle)
            Case TitleActionTypes.Duplicate
                createdTitle = _repo.Titles.CreateDuplicate(_previousTitle)
        End Select

        createdTitle.IssuedBy = CurrentUser.UserID

        _isDirty = True
        _LoadTitle(createdTitle)
        _UnlockForm()
        _SetCopyTo()
    End Sub

    ''' <summary>
    ''' Fetches the title by ID into `_title`, then fills the form through the object overload.
    ''' </summary>
    Public Sub _LoadTitle(titleId As Integer)
        _title = _repo.Titles.GetByID(titleId)
        _LoadTitle(_title)
    End Sub

    ''' <summary>
    ''' Each repeater item is made current in turn, and `_parties` is reset before Parties is read
    ''' on every pass. That item's own copy of the lien-holder combo is found by the template
    ''' control's name. It is refilled with a blank first entry, whose value is an empty
    ''' PartyLookup, followed by one entry per party. Its Tag is then set to "Populated".
    ''' </summary>
    Public Sub CalloutReloadLienParties()
        For adjustIndex = 0 To LienRepeater.ItemCount - 1
            LienRepeater.CurrentItemIndex = adjustIndex
            _parties = Nothing
            Dim partyList = Me.Parties
            If Not LienRepeater.CurrentItem Is Nothing Then
                Dim combo = CType(CType(LienRepeater.CurrentItem, Control).Controls(LienHolderComboBox.Name), ComboBox)
                combo.Items.Clear()
                combo.Items.Add(New ComboBoxItem With {.Text = "", .Value = New PartyLookup With {.PartyCode = "", .PartyName = ""}})
                For Each p In partyList
                    combo.Items.Add(New ComboBoxItem With {.Text = p.PartyName, .Value = p})
                Next
                CType(CType(LienRepeater.CurrentItem, Control).Controls(LienHolderComboBox.Name), ComboBox).Tag = "Populated"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Combo entries show Text, through ToString, while Value carries the underlying object.
    ''' </summary>
    Public Class ComboBoxItem
        Public Property Text As String
        Public Property Value As Object

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Class
End Namespace
