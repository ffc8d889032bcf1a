Imports BrateNo.EnumsAndStructs

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate

    ''' <summary>Where Insert Before/After puts the legal being added; each row added goes after the last.</summary>
    Private _legalInsertIndex As Integer
    Private _legalSortColumn As Integer = -1
    Private _legalSortDescending As Boolean
    Private Shared ReadOnly _numericLegals As New LegalUtil.PatternProvider(LegalUtil.ResolutionModes.Numeric)

#Region "Main tab"

    Private Sub txtRecordTime_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtRecordTime.Leave
        txtRecordTime.Text = AutoFormatTime(txtRecordTime.Text, False)
    End Sub

    ''' <summary>An amount typed is shown as an amount ("150000" as "150,000.00"); the save reads it back.</summary>
    Private Sub Amount_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtConsideration.Leave, MortgageAmountTextBox.Leave
        Dim box As TextBox = CType(sender, TextBox)
        If IsNumeric(box.Text) Then box.Text = _AmountText(box.Text)
        If box Is txtConsideration Then
            _RekeyField("consideration", box, _AmountText(mValidator?.Consideration))
        Else
            _RekeyField("mortgageamount", box, _AmountText(mValidator?.MortgageAmount))
        End If
    End Sub

    ''' <summary>An amount as the window shows it ("150,000.00"); no amount shows as nothing.</summary>
    Private Shared Function _AmountText(ByVal amount As Object) As String
        Return If(IsNumeric(amount), Format(CDec(amount), "#,##0.00"), "")
    End Function

    Private Sub ExpiratationDatePicker_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ExpiratationDatePicker.Leave
        _RekeyField("expirationdate", ExpiratationDatePicker, If(mValidator Is Nothing OrElse Not mValidator.ExpirationDate.HasValue, "", mValidator.ExpirationDate.Value.ToShortDateString))
    End Sub

    ''' <summary>
    ''' In the validation queue a field its workflow re-keys is checked against the value first
    ''' indexed, as the parties are: a difference goes to frmValidate, whose choice the field keeps
    ''' (Cancel leaves the field to be keyed again).
    ''' </summary>
    Private Sub _RekeyField(ByVal key As String, ByVal field As Control, ByVal firstValue As String)
        If OpenedFrom <> DocOpenSource.ValidationQueue OrElse mValidator Is Nothing OrElse Not mValidator.RekeyFields.ContainsKey(key) Then Exit Sub
        Dim vInfo As DocValidator.ValidationInfo = mValidator.RekeyFields(key)
        If field.Text <> firstValue Then
            Using frm As New frmValidate
                frm.OldValue = firstValue
                frm.NewValue = field.Text
                If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
                field.Text = frm.SelectedValue
                vInfo.Overridden = frm.Override
            End Using
        End If
        vInfo.Valid = True
        mValidator.RekeyFields(key) = vInfo
    End Sub

    ''' <summary>Enter takes the instrument typed and moves on.</summary>
    Private Sub cboInstrument_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboInstrument.KeyDown
        If e.KeyCode <> Keys.Return Then Exit Sub
        e.Handled = True
        Me.SelectNextControl(cboInstrument, True, True, True, True)
    End Sub

    ''' <summary>Leaving the box selects the instrument whose name was typed; other text is cleared.</summary>
    Private Sub cboInstrument_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cboInstrument.Leave
        Dim index As Integer = cboInstrument.FindStringExact(cboInstrument.Text)
        If index <> cboInstrument.SelectedIndex Then cboInstrument.SelectedIndex = index
        If index < 0 Then cboInstrument.Text = ""
    End Sub

    Private Sub cboInstrument_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboInstrument.SelectionChangeCommitted
        UpdateAutoBook()
    End Sub

    Private Sub txtClasses_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles txtClasses.MouseHover
        If txtClasses.Text <> "" Then
            Dim tip As New ToolTip(components)
            tip.Show(txtClasses.Text, txtClasses, 0, txtClasses.Height, 5000)
        End If
    End Sub

    ''' <summary>A section page brought forward puts the cursor in its entry while the document is unlocked.</summary>
    Private Sub tabSections_PageShown(ByVal sender As Object, ByVal e As EventArgs) Handles tabSections.Click, tabSections.SelectedPageChanged
        If Not IsUnlocked Then Exit Sub
        If tabSections.SelectedTabPage Is tabLegal Then
            If bLegalAddMode Or bLegalEditMode Then cboCity.Focus() Else lvwLegals.Focus()
        ElseIf tabSections.SelectedTabPage Is tabRelating Then
            lvwRelateTo.Focus()
        ElseIf tabSections.SelectedTabPage Is tabAssessors Then
            txtAssessorFrom.Focus()
        End If
    End Sub

    ''' <summary>The auto-indexing tip over a list goes when the pointer or the focus leaves the list.</summary>
    Private Sub IndexList_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles lvwLegals.LostFocus, lvwLegals.MouseLeave, lvwAssessors.LostFocus, lvwAssessors.MouseLeave, lvwRelateTo.LostFocus, lvwRelateTo.MouseLeave
        If autoIndexTooltip IsNot Nothing Then autoIndexTooltip.Hide(CType(sender, Control))
    End Sub

#End Region

#Region "City and subdivision"

    ''' <summary>The cities by name (sorted already, as a bound list must be), with every subdivision until one is chosen.</summary>
    Private Sub _LoadCities()
        cboCity.Sorted = False
        cboCity.DisplayMember = "DisplayText"
        cboCity.ValueMember = "Value"
        cboCity.DataSource = New Services.LegalsService(SqlConnectionString).GetCitiesForDropdown(False, "")
        cboCity.SelectedIndex = -1
    End Sub

    Private Sub cboCity_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cboCity.DropDown
        cboCity.AutoCompleteMode = AutoCompleteMode.None
    End Sub

    Private Sub cboCity_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cboCity.KeyDown
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            cboSubdiv.Focus()
        End If
    End Sub

    ''' <summary>The subdivisions offered are the city's (all of them with no city); the one typed stays if the city has it.</summary>
    Private Sub cboCity_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboCity.SelectedIndexChanged
        Dim cityId As Long? = Nothing
        If cboCity.SelectedIndex >= 0 AndAlso cboCity.SelectedValue IsNot Nothing Then cityId = CLng(cboCity.SelectedValue)
        Dim typed As String = cboSubdiv.Text
        cboSubdiv.DisplayMember = "DisplayText"
        cboSubdiv.ValueMember = "Value"
        cboSubdiv.DataSource = New Services.LegalsService(SqlConnectionString).GetSubdivisionsForDropdown(cityId, False, "")
        cboSubdiv.SelectedIndex = cboSubdiv.FindStringExact(typed)
        If cboSubdiv.SelectedIndex < 0 Then cboSubdiv.Text = ""
    End Sub

    Private Sub cboCity_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cboCity.SelectionChangeCommitted
        cboSubdiv.Focus()
    End Sub

    ''' <summary>"..." shows the chosen subdivision's blocks and lots beside the document.</summary>
    Private Sub btnSubdivisionInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSubdivisionInfo.Click
        If cboSubdiv.SelectedIndex < 0 Then Exit Sub
        If _subdivisionUnitsForm Is Nothing OrElse _subdivisionUnitsForm.IsDisposed Then _subdivisionUnitsForm = New ViewSubdivisionUnitsForm
        _subdivisionUnitsForm.ShowUnits(CInt(cboSubdiv.SelectedValue), cboSubdiv.Text)
        If Not _subdivisionUnitsForm.Visible Then _subdivisionUnitsForm.Show(Me)
    End Sub

    ''' <summary>The mark tells what the auto-indexer read where it found no subdivision; saving the legal offers it as an alias.</summary>
    Private Sub SubdivisionAliasPictureBox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SubdivisionAliasPictureBox.Click
        MessageBox.Show(String.Format("The auto indexing engine found: {0}" & Environment.NewLine & "Choose the subdivision it names; saving the legal offers it as an alias.",
                                      SubdivisionAliasPictureBox.Tag), "Subdivision Alias", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

#Region "Legal entry"

    ''' <summary>Enter in a legal's field saves the legal being added or edited, as Add does.</summary>
    Private Sub LegalField_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtLegal.KeyDown, txtLot.KeyDown, txtLotEnd.KeyDown, txtBlock.KeyDown, txtTwp.KeyDown, txtRge.KeyDown, txtSec.KeyDown, SectionEndTextBox.KeyDown, txtCustom1.KeyDown, txtCustom2.KeyDown, txtCustom3.KeyDown
        If e.KeyCode <> Keys.Return OrElse Not (bLegalAddMode Or bLegalEditMode) Then Exit Sub
        e.SuppressKeyPress = True
        btnLegalAdd_Click(btnLegalAdd, EventArgs.Empty)
    End Sub

    Private Sub LotBlock_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLot.Leave, txtBlock.Leave
        _CheckLotBlock()
    End Sub

    ''' <summary>An end lot or section that does not make a range with its start shows red (the start alone is then added).</summary>
    Private Sub RangeEnd_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtLotEnd.Leave, SectionEndTextBox.Leave
        Dim rangeEnd As TextBox = CType(sender, TextBox)
        Dim rangeStart As String = If(rangeEnd Is txtLotEnd, txtLot.Text, If(bUseSTR, txtTwp.Text, txtSec.Text))
        Dim valid As Boolean = rangeEnd.Text = "" OrElse New LegalUtil.Util().RangeIsValid(rangeStart, rangeEnd.Text)
        rangeEnd.ForeColor = If(valid, Color.Black, Color.OrangeRed)
    End Sub

    ''' <summary>
    ''' A township or range longer than the office allows (max_twp_digits, max_rge_digits; counted
    ''' as the save counts it) shows red; the save refuses it.
    ''' </summary>
    Private Sub TwpRge_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtTwp.Leave, txtRge.Leave
        Dim box As TextBox = CType(sender, TextBox)
        Dim digits As String = box.Text
        If digits.Contains(".") Then digits = digits.Substring(0, digits.LastIndexOf("."))
        digits = modMain.StripChars(digits)
        Dim maxDigits As Double = Val(AppOptions.GetOption(If(box Is txtTwp, "max_twp_digits", "max_rge_digits")) & "")
        box.ForeColor = If(digits.Length > maxDigits, Color.OrangeRed, Color.Black)
    End Sub

    ''' <summary>The section is shown as it is kept ("07" as "7").</summary>
    Private Sub txtSec_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSec.Leave
        If Not bUseSTR Then txtSec.Text = FormatSection(txtSec.Text)
    End Sub

    ''' <summary>The government lot search is offered when the township, range and section typed have government lots.</summary>
    Private Sub TRS_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTwp.TextChanged, txtRge.TextChanged, txtSec.TextChanged
        Dim twp As String = txtTwp.Text.Trim, rge As String = txtRge.Text.Trim, sec As String = FormatSection(txtSec.Text)
        SearchGovernmentLotsButton.Visible = twp <> "" AndAlso rge <> "" AndAlso sec <> "" AndAlso
            GovernmentLots.Any(Function(t) t.Township = twp AndAlso t.Range = rge AndAlso t.Section = sec)
    End Sub

    Private Sub SearchGovernmentLotsButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SearchGovernmentLotsButton.Click
        If _governmentLotsForm Is Nothing OrElse _governmentLotsForm.IsDisposed Then _governmentLotsForm = New frmGovernmentLotLookup
        _governmentLotsForm.ShowLots(txtTwp.Text.Trim, txtRge.Text.Trim, FormatSection(txtSec.Text))
        If Not _governmentLotsForm.Visible Then _governmentLotsForm.Show(Me)
    End Sub

    ''' <summary>The section picture shows the parts the legal typed covers (quarters numbered 1-4, largest first).</summary>
    Private Sub txtLegal_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLegal.TextChanged
        lglGrid.Value = _numericLegals.GetPattern(txtLegal.Text)
    End Sub

    ''' <summary>A part clicked in the section picture writes the legal of the parts chosen; with no legal being entered the picture stays the legal's.</summary>
    Private Sub lglGrid_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lglGrid.ValueChanged
        If bLegalAddMode Or bLegalEditMode Then
            txtLegal.Text = _numericLegals.GetMatchingPatternString(lglGrid.Value)
        Else
            txtLegal_TextChanged(txtLegal, EventArgs.Empty)
        End If
    End Sub

#End Region

#Region "Legal list"

    Private Sub lvwLegals_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvwLegals.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right OrElse Not IsUnlocked OrElse bLegalAddMode OrElse bLegalEditMode Then Exit Sub
        Dim one As Boolean = lvwLegals.SelectedItems.Count = 1
        LegalInsertBeforeMenuItem.Enabled = one
        LegalInsertAfterMenuItem.Enabled = one
        LegalEditMenuItem.Enabled = one
        LegalDeleteMenuItem.Enabled = lvwLegals.SelectedItems.Count > 0
        LegalContextMenu.Show(lvwLegals, e.Location)
    End Sub

    ''' <summary>A new legal entered goes before or after the one selected instead of at the end.</summary>
    Private Sub LegalInsert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LegalInsertBeforeMenuItem.Click, LegalInsertAfterMenuItem.Click
        If lvwLegals.SelectedItems.Count <> 1 Then Exit Sub
        _legalInsertIndex = lvwLegals.SelectedItems(0).Index + If(sender Is LegalInsertAfterMenuItem, 1, 0)
        btnLegalNew_Click(sender, e)
        legalInsertMode = True
    End Sub

    ''' <summary>A column clicked orders the legals by it, again the other way; Set Sort Order keeps the order.</summary>
    Private Sub lvwLegals_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles lvwLegals.ColumnClick
        _legalSortDescending = (e.Column = _legalSortColumn) And Not _legalSortDescending
        _legalSortColumn = e.Column
        If e.Column = chSort.Index Then
            lvwLegals.ListViewItemSorter = If(_legalSortDescending, CType(New ListViewItemComparerIntDesc(e.Column), IComparer), New ListViewItemComparerInt(e.Column))
        Else
            lvwLegals.ListViewItemSorter = If(_legalSortDescending, CType(New ListViewItemComparerTextDesc(e.Column), IComparer), New ListViewItemComparerText(e.Column))
        End If
        lvwLegals.Sort()
        lvwLegals.ListViewItemSorter = Nothing
    End Sub

    Private Sub SetLegalSortButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetLegalSortButton.Click
        If IsUnlocked Then _SetLegalSort()
    End Sub

    ''' <summary>The legals are numbered 1, 2, 3... in the order shown, the order they are saved in.</summary>
    Private Sub _SetLegalSort()
        lvwLegals.ListViewItemSorter = Nothing
        For Each item As ListViewItem In lvwLegals.Items
            Dim li As LegalInfo = item.Tag
            li.Sort = item.Index + 1
            UpdateLegal(li, item, True)
        Next
    End Sub

#End Region

#Region "Related documents"

    Private Sub lvwRelateFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvwRelateFrom.SelectedIndexChanged
        ShowRelatedFromCount()
    End Sub

    ''' <summary>This document releases the selected one in full (shown by icon 0), or no longer does.</summary>
    Private Sub miRelatedFullRelease_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miRelatedFullRelease.Click
        If lvwRelateTo.SelectedItems.Count = 1 Then _SetRelease(Not CType(lvwRelateTo.SelectedItems(0).Tag, RelatedDocInfo).FullRelease, False)
    End Sub

    ''' <summary>This document releases part of the selected one (icon 1), or no longer does.</summary>
    Private Sub miRelatedPartialRelease_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miRelatedPartialRelease.Click
        If lvwRelateTo.SelectedItems.Count = 1 Then _SetRelease(False, Not CType(lvwRelateTo.SelectedItems(0).Tag, RelatedDocInfo).PartialRelease)
    End Sub

    ''' <summary>A full release marks the related document released; the two kinds exclude each other.</summary>
    Private Sub _SetRelease(ByVal full As Boolean, ByVal partialRelease As Boolean)
        Dim item As ListViewItem = lvwRelateTo.SelectedItems(0)
        Dim ri As RelatedDocInfo = item.Tag
        ri.FullRelease = full
        ri.Released = full
        ri.PartialRelease = partialRelease
        item.Tag = ri
        item.ImageIndex = If(full, 0, If(partialRelease, 1, -1))
        bDirty = True
    End Sub

#End Region

#Region "Assessor numbers"

    Private Sub txtAssessor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtAssessorFrom.KeyDown, txtAssessorTo.KeyDown
        If e.KeyCode <> Keys.Return Then Exit Sub
        e.SuppressKeyPress = True
        btnAddAssessor_Click(btnAddAssessor, EventArgs.Empty)
    End Sub

    ''' <summary>Edit puts the selected number in the entry box for Add to replace it; Cancel leaves it.</summary>
    Private Sub btnEditAssessor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEditAssessor.Click
        If bEditingAssessorNumber Then
            bEditingAssessorNumber = False
            txtAssessorFrom.Text = ""
        ElseIf lvwAssessors.SelectedItems.Count = 1 And IsUnlocked Then
            bEditingAssessorNumber = True
            txtAssessorFrom.Text = lvwAssessors.SelectedItems(0).Text
            txtAssessorFrom.Focus()
        End If
        lvwAssessors.Enabled = Not bEditingAssessorNumber
        btnEditAssessor.Text = If(bEditingAssessorNumber, "Cancel", "Edit")
    End Sub

#End Region

End Class
End Namespace
