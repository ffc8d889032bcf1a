' Handles the assessor, collateral, subdivision, legal and party parts of the document form:
' keeping list views and their buttons in step, entering and editing collateral rows, looking up
' subdivisions, and checking rekeyed grantor and grantee names against a validator. Deletions are
' not just dropped: assessor tags go into _removedAssessors and deleted party IDs into
' _removedParties. Collateral entry is a two-state editor driven by bEditingCollateral, where
' EditSelectedCollateral enters edit mode and UpdateCollateral or CancelCollateralEdit leave it.
' Add, Update, Enter and the Edit button all route through that flag. After any list change,
' _BoldTabsWithData is called so the tab captions reflect which sections hold data.
Imports BrateNo
Imports BrateNo.Enums
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinDataSource
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Linq.Enumerable
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports Infragistics.Win.UltraWinToolbars
Imports System.Security.AccessControl
Imports BrateNo.Enums.DocTypeEnum
Imports Tyler.BirthAndDeath
Imports BrateNo.libCore.DocProCore
Imports Infragistics.Win.UltraWinGrid

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate
#Region "REGION: Assessors Module"
    ''' <summary>
    ''' The Delete key removes the selected assessors straight away, with no confirmation, unlike
    ''' the delete button.
    ''' </summary>
    Private Sub lvwAssessors_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwAssessors.KeyDown
        If e.KeyCode = Keys.Delete Then
            'remove this item(s) from the list
            DeleteSelectedAssessors()
        End If
    End Sub
    ''' <summary>
    ''' Removes every selected assessor row only when at least one is selected and the document is
    ''' unlocked. Each removed row's Tag goes into _removedAssessors, then the count label and tab
    ''' bolding are refreshed.
    ''' </summary>
    Sub DeleteSelectedAssessors()
        If lvwAssessors.SelectedItems.Count > 0 And IsUnlocked Then
            ' BeginUpdate and EndUpdate suspend repainting, so removing many rows redraws the list
            ' once instead of once per row.
            lvwAssessors.BeginUpdate()
            For Each item As ListViewItem In lvwAssessors.SelectedItems
                _removedAssessors.Add(item.Tag)
                item.Remove()
            Next
            lvwAssessors.EndUpdate()
            ShowAssessorCount()
            _BoldTabsWithData()
        End If
    End Sub
    Private Sub txtAssessorFrom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssessorFrom.TextChanged
        ' The To box only makes sense once a From value exists, so it stays disabled while From is
        ' empty.
        txtAssessorTo.Enabled = (txtAssessorFrom.Text.Length > 0)
    End Sub
    Private Sub btnDeleteAssessor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteAssessor.Click
        ' The prompt wording comes from the tab caption. For a tab captioned "Parcel", two or more
        ' selected rows give "these Parcels" and one gives "this Parcel". The default button is
        ' No, so pressing Enter does not delete anything.
        If MessageBox.Show(String.Format("Do you want to delete {0} from the document?", If(lvwAssessors.SelectedItems.Count > 1, "these " & tabAssessors.Text & "s", "this " & tabAssessors.Text)), "Delete " & tabAssessors.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            DeleteSelectedAssessors()
        End If
    End Sub
    Private Sub linkSelectAllAssessors_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSelectAllAssessors.LinkClicked
        For Each item As ListViewItem In lvwAssessors.Items
            item.Selected = True
        Next
    End Sub
    Private Sub linkSelectNoneAssessors_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSelectNoneAssessors.LinkClicked
        For Each item As ListViewItem In lvwAssessors.Items
            item.Selected = False
        Next
    End Sub
    ''' <summary>
    ''' The same button adds a new collateral row, or commits the row being edited when edit mode is
    ''' on.
    ''' </summary>
    Private Sub btnAddCollateral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddCollateral.Click
        If bEditingCollateral Then
            UpdateCollateral()
        Else
            AddCollateral()
        End If
    End Sub
    ''' <summary>
    ''' A new row is added only after validation passes or the user accepts the warnings. The year
    ''' becomes the item text and make, VIN and notes become sub-items 1 to 3, the order every other
    ''' collateral method relies on.
    ''' </summary>
    Sub AddCollateral()
        If CollateralIsValid = False Then
            txtCollateralYear.Focus()
            Exit Sub
        End If
        Dim itm As New ListViewItem
        itm.Text = txtCollateralYear.Text
        itm.SubItems.Add(txtCollateralMake.Text)
        itm.SubItems.Add(txtCollateralVIN.Text)
        itm.SubItems.Add(txtCollateralNotes.Text)
        lvwCollateral.Items.Add(itm)
        ' Clearing the inputs and returning focus to the year box lets the user key the next
        ' vehicle right away.
        txtCollateralYear.Text = ""
        txtCollateralMake.Text = ""
        txtCollateralVIN.Text = ""
        txtCollateralNotes.Text = ""
        txtCollateralYear.Focus()
        _BoldTabsWithData()
    End Sub

    ''' <summary>
    ''' Writes the inputs back into the single selected row and leaves edit mode, returning True. It
    ''' returns False when zero or several rows are selected, or when validation is refused.
    ''' </summary>
    Function UpdateCollateral() As Boolean
        If lvwCollateral.SelectedItems.Count = 1 Then
            ' Passing True skips the duplicate check, because the row being edited would otherwise
            ' match itself and be reported as a duplicate.
            If Not CollateralIsValid(True) Then
                txtCollateralYear.Focus()
                Return False
            Else
                ' The selection cannot change during editing, because EditSelectedCollateral
                ' disables the list, so SelectedItems(0) is still the row that was loaded.
                Dim itm As ListViewItem = lvwCollateral.SelectedItems(0)
                itm.Text = txtCollateralYear.Text
                itm.SubItems(1).Text = txtCollateralMake.Text
                itm.SubItems(2).Text = txtCollateralVIN.Text
                itm.SubItems(3).Text = txtCollateralNotes.Text
                CancelCollateralEdit()
                txtCollateralYear.Focus()
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Collects every failing rule into one warning dialog instead of stopping at the first. The
    ''' year check counts characters only, so "199" fails while any four characters pass. If any
    ''' rule fails, the dialog is shown, and answering OK overrides the warnings and returns True.
    ''' </summary>
    Public Function CollateralIsValid(Optional ByVal IgnoreDups As Boolean = False) As Boolean
        Dim blnValid As Boolean = True
        Using frm As New frmWarnList
            If txtCollateralYear.Text.Length <> 4 Then
                frm.AddWarning("Collateral year must be 4 digits", True, -1)
                blnValid = False
            End If
            If txtCollateralMake.Text.Length = 0 Then
                frm.AddWarning("Please enter collateral make", True, -1)
                blnValid = False
            End If
            If txtCollateralVIN.Text.Length = 0 Then
                frm.AddWarning("Please enter collateral VIN", True, -1)
                blnValid = False
            End If

            If Not IgnoreDups AndAlso CollateralExists() Then
                frm.AddWarning("Collateral already exists", True, -1)
                blnValid = False
            End If

            If Not blnValid Then
                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then blnValid = True
            End If
        End Using
        Return blnValid
    End Function
    ''' <summary>
    ''' Checks the current inputs against the list using mExcludeDupes, and beeps when a match is
    ''' found.
    ''' </summary>
    Public Function CollateralExists() As Boolean
        Dim blnExists As Boolean = False
        blnExists = CollateralExists(txtCollateralYear.Text, txtCollateralMake.Text, txtCollateralVIN.Text, mExcludeDupes)
        If blnExists Then Beep()
        Return blnExists
    End Function
    ''' <summary>
    ''' The match is case-insensitive on year, make and VIN, while notes are ignored. For example,
    ''' "2015/ford/1ABC" matches an existing "2015/Ford/1abc". When excludeDupes is False the loop
    ''' is skipped and the result is always False.
    ''' </summary>
    Public Function CollateralExists(ByVal Year As String, ByVal Make As String, ByVal VIN As String, ByVal excludeDupes As Boolean) As Boolean
        Dim blnExists As Boolean = False
        If excludeDupes Then
            For Each itm As ListViewItem In lvwCollateral.Items
                ' SubItems(0) is the item's own text, which holds the year.
                If String.Compare(itm.SubItems(0).Text, Year, True) = 0 And String.Compare(itm.SubItems(1).Text, Make, True) = 0 And String.Compare(itm.SubItems(2).Text, VIN, True) = 0 Then
                    blnExists = True
                    Exit For
                End If
            Next
        End If
        Return blnExists
    End Function
    ''' <summary>
    ''' Removes the selected collateral rows without confirmation, only while the document is
    ''' unlocked. Unlike assessor deletion, nothing is recorded about the removed rows.
    ''' </summary>
    Public Sub DeleteSelectedCollateral()
        If IsUnlocked Then
            For Each item As ListViewItem In lvwCollateral.SelectedItems
                item.Remove()
            Next
            _BoldTabsWithData()
        End If
    End Sub
    Private Sub btnDeleteCollateral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteCollateral.Click
        If MessageBox.Show(String.Format("Do you want to delete {0} from the document?", If(lvwCollateral.SelectedItems.Count > 1, "these collaterals", "this collateral")), "Delete collateral", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            DeleteSelectedCollateral()
        End If
    End Sub
    Private Sub txtCollateralYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollateralYear.KeyDown
        ' Enter in any of the four collateral boxes acts like the Add/Update button.
        If e.KeyCode = Keys.Return Then
            If bEditingCollateral Then UpdateCollateral() Else AddCollateral()
        End If
    End Sub
    Private Sub txtCollateralMake_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollateralMake.KeyDown
        If e.KeyCode = Keys.Return Then
            If bEditingCollateral Then UpdateCollateral() Else AddCollateral()
        End If
    End Sub
    Private Sub txtCollateralVIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollateralVIN.KeyDown
        If e.KeyCode = Keys.Return Then
            If bEditingCollateral Then UpdateCollateral() Else AddCollateral()
        End If
    End Sub
    Private Sub txtCollateralNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCollateralNotes.KeyDown
        If e.KeyCode = Keys.Return Then
            If bEditingCollateral Then UpdateCollateral() Else AddCollateral()
        End If
    End Sub
    ''' <summary>
    ''' Autocomplete is switched off while the list is open and set back to Suggest in
    ''' DropDownClosed.
    ''' </summary>
    Private Sub cboSubdiv_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubdiv.DropDown
        cboSubdiv.AutoCompleteMode = AutoCompleteMode.None
    End Sub
    Private Sub cboSubdiv_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubdiv.DropDownClosed
        ' Closing the list counts as finishing the subdivision choice, so focus moves on to the
        ' lot box.
        cboSubdiv.AutoCompleteMode = AutoCompleteMode.Suggest
        txtLot.Focus()
    End Sub
    Private Sub cboSubdiv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSubdiv.KeyDown
        ' Ctrl+Enter treats the typed text as a subdivision code and looks it up. Plain Enter just
        ' moves to the lot box. In both cases e.Handled stops the combo from handling the key
        ' itself.
        If e.Control And e.KeyCode = Keys.Return Then
            ' Pending window messages are processed before the lookup reads cboSubdiv.Text.
            Application.DoEvents()
            LoadSubdivisionByCode()
            e.Handled = True
            txtLot.Focus()
        ElseIf e.KeyCode = Keys.Return Then
            e.Handled = True
            txtLot.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Looks up the subdivision ID for the code typed in the combo and selects it when found. An
    ''' empty entry returns before any connection is opened.
    ''' </summary>
    Sub LoadSubdivisionByCode()
        'based on entry of subdivision code, search for subdivision
        'and if found select it.
        Dim subCode As String = cboSubdiv.Text
        If subCode = "" Then Exit Sub
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        cn.ConnectionString = DBConStr
        cn.Open()
        cmd.Connection = cn
        Dim strSQL As String = "SELECT SubdivisionID FROM Subdivisions WHERE SubCode = ?"
        cmd.CommandText = strSQL
        cmd.Parameters.AddWithValue("@SubCode", subCode)
        ' Appending "" turns a missing row into an empty string, and Val of that is 0. An unknown
        ' code therefore yields 0 and leaves the selection unchanged.
        Dim intID As Integer = CInt(Val(cmd.ExecuteScalar & ""))
        If intID > 0 Then
            cboSubdiv.SelectedValue = intID
            txtLot.Focus()
        End If
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
    End Sub
    ''' <summary>
    ''' Refreshes the count label, enables Map only for exactly one selection, and enables delete
    ''' for any selection while the document is not locked.
    ''' </summary>
    Private Sub lvwAssessors_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAssessors.SelectedIndexChanged
        ShowAssessorCount()

        If lvwAssessors.SelectedItems.Count = 1 Then
            btnMap.Enabled = True
        Else
            btnMap.Enabled = False
        End If

        If lvwAssessors.SelectedItems.Count > 0 Then
            btnDeleteAssessor.Enabled = True And Not mLocked
        Else
            btnDeleteAssessor.Enabled = False
        End If

        If lvwAssessors.SelectedItems.Count > 0 Then
            SetListViewSelection(sender)
            ' Only the first selected row's Tag is passed on, together with the list's name, even
            ' when several rows are selected.
            AutoIndex_Selected(CType(sender, ListView).Name, lvwAssessors.SelectedItems(0).Tag)
        End If
    End Sub
    ''' <summary>Map It: the office's GIS URL (Global Options) opened for the selected parcel, its number appended.</summary>
    Private Sub btnMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMap.Click
        ' Appending "" turns a missing option into an empty string, so the check below catches
        ' both cases.
        Dim gisUrl As String = AppOptions.GetOption("webfusion_url") & ""
        If gisUrl = "" Or lvwAssessors.SelectedItems.Count <> 1 Then Exit Sub
        ' The parcel text is percent-escaped before it is appended. For example, "12-34 A" becomes
        ' "12-34%20A" at the end of the configured address.
        Dim address As String = gisUrl & Uri.EscapeDataString(lvwAssessors.SelectedItems(0).Text)
        Try
            Process.Start(address)
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono (6.6 on) no longer hands an address to the desktop: its xdg-open is started with it.
            Process.Start("xdg-open", """" & address & """")
        End Try
    End Sub
    ''' <summary>
    ''' Builds the label text from the counts. With 10 rows: none selected gives "10 entries", the
    ''' third row alone gives "3/10", and four rows give "4 selected (10 total)".
    ''' </summary>
    Sub ShowAssessorCount()
        'display count of items in listview lvwAssessors
        Dim SelNumber As Integer = 0
        Dim SelCount As Integer = lvwAssessors.SelectedItems.Count
        Dim ListCount As Integer = lvwAssessors.Items.Count
        Dim strCount As String
        If SelCount = 0 Then
            strCount = CStr(ListCount) & " entries"
        ElseIf SelCount = 1 Then
            ' Index is zero-based, so 1 is added to show a one-based position.
            SelNumber = lvwAssessors.SelectedItems(0).Index + 1
            strCount = CStr(SelNumber) & "/" & CStr(ListCount)
        Else
            strCount = CStr(SelCount) & " selected" & " (" & CStr(ListCount) & " total)"
        End If
        lblAssessorCount.Text = strCount
    End Sub
    ''' <summary>
    ''' Turns the lot and block text orange-red when a real subdivision is chosen (an Integer other
    ''' than -1), lot or block has text, VerifyLotBlock is on, and _SubBlockLotActive rejects the
    ''' combination. In every other case both boxes are reset to black.
    ''' </summary>
    Private Sub _CheckLotBlock()
        Dim fgDefault As Color = Color.Black
        If (TypeOf cboSubdiv.SelectedValue Is Integer AndAlso cboSubdiv.SelectedValue <> -1) And (txtLot.Text <> "" Or txtBlock.Text <> "") AndAlso VerifyLotBlock Then
            If Not _SubBlockLotActive(CInt(cboSubdiv.SelectedValue), txtBlock.Text, txtLot.Text) Then
                fgDefault = Color.OrangeRed
            End If
        End If
        txtLot.ForeColor = fgDefault
        txtBlock.ForeColor = fgDefault
    End Sub
    Private Sub cboCity_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCity.DropDownClosed
        cboCity.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub
    Private Sub cboCity_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboCity.Validating
        ' Text typed into the city combo that matches no list entry is cleared when focus leaves,
        ' so only listed cities remain.
        If cboCity.SelectedIndex < 0 Then cboCity.Text = ""
    End Sub
    Private Sub cboSubdiv_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSubdiv.SelectedIndexChanged
        ' The lot/block check runs only when a subdivision is shown, and the info button follows
        ' whether one is.
        If cboSubdiv.Text <> "" Then
            btnSubdivisionInfo.Enabled = True
            _CheckLotBlock()
        Else
            btnSubdivisionInfo.Enabled = False
        End If
    End Sub
    Private Sub cboSubdiv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboSubdiv.Validating
        ' As with city, unmatched subdivision text is cleared on leaving, and the info button is
        ' disabled with it.
        If cboSubdiv.SelectedIndex < 0 Then
            cboSubdiv.Text = ""
            btnSubdivisionInfo.Enabled = False

        Else
            btnSubdivisionInfo.Enabled = True

        End If
    End Sub
    Private Sub cboInstrument_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboInstrument.DropDownClosed
        cboInstrument.AutoCompleteMode = AutoCompleteMode.Suggest
    End Sub
#End Region
#Region "REGION: Collateral Module"
    Private Sub lvwCollateral_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCollateral.DoubleClick
        EditSelectedCollateral()
    End Sub
    ''' <summary>
    ''' Enters edit mode for a single selected row on an unlocked document. It copies the row into
    ''' the inputs and disables the list, select/clear links and delete button, so the row being
    ''' edited cannot change or vanish. The buttons are relabelled Update and Cancel.
    ''' </summary>
    Sub EditSelectedCollateral()
        If lvwCollateral.SelectedItems.Count <> 1 Or Not IsUnlocked Then Exit Sub
        Dim itm As ListViewItem = lvwCollateral.SelectedItems(0)
        txtCollateralYear.Text = itm.Text
        txtCollateralMake.Text = itm.SubItems(1).Text
        txtCollateralVIN.Text = itm.SubItems(2).Text
        txtCollateralNotes.Text = itm.SubItems(3).Text
        lvwCollateral.Enabled = False
        linkSelectAllCollateral.Enabled = False
        linkClearCollateral.Enabled = False
        btnDeleteCollateral.Enabled = False
        btnAddCollateral.Text = "Update"
        btnEditCollateral.Text = "Cancel"
        bEditingCollateral = True
    End Sub
    ''' <summary>
    ''' Leaves edit mode. This undoes everything EditSelectedCollateral changed and clears the
    ''' inputs; the list row itself is not touched.
    ''' </summary>
    Sub CancelCollateralEdit()
        txtCollateralYear.Text = ""
        txtCollateralMake.Text = ""
        txtCollateralVIN.Text = ""
        txtCollateralNotes.Text = ""
        lvwCollateral.Enabled = True
        linkSelectAllCollateral.Enabled = True
        linkClearCollateral.Enabled = True
        btnDeleteCollateral.Enabled = True
        btnAddCollateral.Text = "Add"
        btnEditCollateral.Text = "Edit"
        bEditingCollateral = False
    End Sub
    Private Sub lvwCollateral_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwCollateral.KeyDown
        If e.KeyCode = Keys.Delete Then
            'remove this item(s) from the list
            DeleteSelectedCollateral()
        End If
    End Sub
    Private Sub linkSelectAllCollateral_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkSelectAllCollateral.LinkClicked
        For Each item As ListViewItem In lvwCollateral.Items
            item.Selected = True
        Next
        ' Focus returns to the list so the selection shows as active.
        lvwCollateral.Focus()
    End Sub
    Private Sub linkClearCollateral_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkClearCollateral.LinkClicked
        For Each item As ListViewItem In lvwCollateral.Items
            item.Selected = False
        Next
    End Sub
#End Region
#Region "REGION: Legals Module"
    Private Sub txtSelectedLegal_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSelectedLegal.ButtonClick
        ' Moves the selection one row up or down, depending on whether the pressed button's Tag is
        ' "Prev" or "Next". A row must already be selected, because SelectedItems(0) is read
        ' first.
        Dim CurrentID As Integer = lvwLegals.SelectedItems(0).Index
        Dim NextID As Integer
        If e.Button.Tag = "Prev" Then
            NextID = CurrentID - 1
        ElseIf e.Button.Tag = "Next" Then
            NextID = CurrentID + 1
        End If
        lvwLegals.SelectedItems.Clear()
        ' Clearing first keeps exactly one row selected. EnsureVisible then scrolls that row into
        ' view.
        lvwLegals.Items(NextID).Selected = True
        lvwLegals.Items(NextID).EnsureVisible()
    End Sub
    Sub HighlightFields()
        ' Required fields get a light blue fill made from ARGB 255, 200, 220, 240.
        Dim fgRequired As Color = Color.FromArgb(255, 200, 220, 240)
        txtDocID.BackColor = fgRequired
        cboInstrument.BackColor = fgRequired
        pleGrantors.BackColor = fgRequired
    End Sub
    Sub ShowValidationMessage(ByVal ctl As Control)
    End Sub
#End Region
    Private Sub lvwCollateral_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwCollateral.SelectedIndexChanged
        If lvwCollateral.SelectedItems.Count = 1 Then
            ' Edit is offered only for a single selected row on an unlocked document, matching the
            ' checks in EditSelectedCollateral.
            btnEditCollateral.Enabled = IsUnlocked
        Else
            btnEditCollateral.Enabled = False
        End If
    End Sub
    Private Sub btnEditCollateral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCollateral.Click
        ' The Edit button doubles as Cancel while editing is in progress.
        If bEditingCollateral Then CancelCollateralEdit() Else EditSelectedCollateral()
    End Sub
    Private Sub btnRelatedMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatedMoveUp.Click
        MoveRelated(MoveDirection.MoveUp)
    End Sub
    Private Sub btnRelatedMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRelatedMoveDown.Click
        MoveRelated(MoveDirection.MoveDown)
    End Sub
    Private Sub pleGrantors_DeletedParty(ByVal partyId As Integer) Handles pleGrantors.DeletedParty
        ' Deleted grantor IDs are kept in the same list as deleted grantee IDs.
        _removedParties.Add(partyId)
    End Sub
    Private Sub pleGrantors_LookupAdded() Handles pleGrantors.LookupAdded
        pleGrantors.InitLookup()
    End Sub
    ''' <summary>
    ''' Applies only when the form was opened from the validation queue with a validator loaded.
    ''' Position is one-based into mValidator.Grantors, so Position 2 reads Grantors(1). The
    ''' validator's address and party ID are copied into the single selected row, and RekeyValid is
    ''' set to "0".
    ''' </summary>
    Private Sub pleGrantors_RowAdded(ByVal Position As Integer) Handles pleGrantors.RowAdded
        If OpenedFrom = EnumsAndStructs.DocOpenSource.ValidationQueue And mValidator IsNot Nothing Then
            If Position > 0 And Position <= mValidator.Grantors.Count Then
                ' When bRekeyGrantorAddress is set, the address is not prefilled and has to be
                ' keyed.
                If pleGrantors.GridView1.GetSelectedRows.Count = 1 And Not bRekeyGrantorAddress Then
                    Dim dr As DataRow = pleGrantors.GridView1.GetDataRow(pleGrantors.GridView1.GetSelectedRows(0))
                    dr.Item("Address1") = mValidator.Grantors(Position - 1).Address1
                    dr.Item("Address2") = mValidator.Grantors(Position - 1).Address2
                    dr.Item("City") = mValidator.Grantors(Position - 1).City
                    dr.Item("State") = mValidator.Grantors(Position - 1).State
                    dr.Item("Zip") = mValidator.Grantors(Position - 1).Zip
                    dr.Item("PartyID") = mValidator.Grantors(Position - 1).PartyID
                    ' SortOrder takes the one-based Position, so rows keep the validator's order.
                    dr.Item("SortOrder") = Position
                    dr.Item("RekeyValid") = "0"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' When the rekeyed grantor name differs from the validator's, frmValidate lets the user pick a
    ''' value. OK writes the chosen value, records the override, and marks the row valid with
    ''' RekeyValid "1". Cancel reverts the row edit instead. A matching name is marked valid without
    ''' asking.
    ''' </summary>
    Private Sub pleGrantors_RowChanged(ByVal Position As Integer, ByVal Value As String) Handles pleGrantors.RowChanged
        If OpenedFrom = EnumsAndStructs.DocOpenSource.ValidationQueue And mValidator IsNot Nothing Then
            If mValidator.RekeyFields.ContainsKey("grantors") Then
                If Position > 0 And Position <= mValidator.Grantors.Count Then
                    Dim vInfo As DocValidator.ValidationInfo = mValidator.RekeyFields("grantors")
                    Dim pInfo As DocValidator.PartyInfo = mValidator.Grantors(Position - 1)
                    If pInfo.Name <> Value Then
                        Using frm As New frmValidate
                            frm.OldValue = mValidator.Grantors(Position - 1).Name
                            frm.NewValue = Value
                            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                pleGrantors.GridView1.SetFocusedValue(frm.SelectedValue)
                                vInfo.Overridden = frm.Override
                                vInfo.Valid = True
                                pleGrantors.GridView1.SetFocusedRowCellValue(pleGrantors.gcRekeyValid, "1")
                                ApplyGridStyle(pleGrantors)
                            Else
                                pleGrantors.GridView1.CancelUpdateCurrentRow()
                            End If
                        End Using
                    Else
                        vInfo.Valid = True
                        pleGrantors.GridView1.SetFocusedRowCellValue(pleGrantors.gcRekeyValid, "1")
                        ApplyGridStyle(pleGrantors)
                    End If
                    ' Row highlighting is cleared after each change. The focused-cell colour is
                    ' cleared only once the grid holds as many rows as the validator expects.
                    pleGrantors.GridView1.Appearance.Row.BackColor = Nothing
                    If pleGrantors.GridView1.RowCount = mValidator.Grantors.Count Then pleGrantors.GridView1.Appearance.FocusedCell.BackColor = Nothing
                    ' The updated vInfo is stored back under the same key, so the dictionary holds
                    ' the new Valid and Overridden flags.
                    mValidator.RekeyFields.Item("grantors") = vInfo
                End If
            End If
        End If
    End Sub
    Private Sub pleGrantees_DeletedParty(ByVal partyId As Integer) Handles pleGrantees.DeletedParty
        _removedParties.Add(partyId)
    End Sub
    Private Sub pleGrantees_LookupAdded() Handles pleGrantees.LookupAdded
        pleGrantees.InitLookup()
    End Sub
    ''' <summary>
    ''' Mirrors the grantor handler for grantees: it reads mValidator.Grantees and skips the address
    ''' prefill when bRekeyGranteeAddress is set.
    ''' </summary>
    Private Sub pleGrantees_RowAdded(ByVal Position As Integer) Handles pleGrantees.RowAdded
        If OpenedFrom = EnumsAndStructs.DocOpenSource.ValidationQueue And mValidator IsNot Nothing Then
            If Position > 0 And Position <= mValidator.Grantees.Count Then
                If pleGrantees.GridView1.GetSelectedRows.Count = 1 And Not bRekeyGranteeAddress Then
                    Dim dr As DataRow = pleGrantees.GridView1.GetDataRow(pleGrantees.GridView1.GetSelectedRows(0))
                    dr.Item("Address1") = mValidator.Grantees(Position - 1).Address1
                    dr.Item("Address2") = mValidator.Grantees(Position - 1).Address2
                    dr.Item("City") = mValidator.Grantees(Position - 1).City
                    dr.Item("State") = mValidator.Grantees(Position - 1).State
                    dr.Item("Zip") = mValidator.Grantees(Position - 1).Zip
                    dr.Item("PartyID") = mValidator.Grantees(Position - 1).PartyID
                    dr.Item("SortOrder") = Position
                    dr.Item("RekeyValid") = "0"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same rekey check as for grantors, using the "grantees" key and list. This path does not call
    ''' ApplyGridStyle.
    ''' </summary>
    Private Sub pleGrantees_RowChanged(ByVal Position As Integer, ByVal Value As String) Handles pleGrantees.RowChanged
        If OpenedFrom = EnumsAndStructs.DocOpenSource.ValidationQueue And mValidator IsNot Nothing Then
            If mValidator.RekeyFields.ContainsKey("grantees") Then
                If Position > 0 And Position <= mValidator.Grantees.Count Then
                    Dim vInfo As DocValidator.ValidationInfo = mValidator.RekeyFields("grantees")
                    Dim pInfo As DocValidator.PartyInfo = mValidator.Grantees(Position - 1)
                    If pInfo.Name <> Value Then
                        Using frm As New frmValidate
                            frm.OldValue = mValidator.Grantees(Position - 1).Name
                            frm.NewValue = Value
                            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                                pleGrantees.GridView1.SetFocusedValue(frm.SelectedValue)
                                vInfo.Overridden = frm.Override
                                vInfo.Valid = True
                                pleGrantees.GridView1.SetFocusedRowCellValue(pleGrantees.gcRekeyValid, "1")
                            Else
                                pleGrantees.GridView1.CancelUpdateCurrentRow()
                            End If
                        End Using
                    Else
                        vInfo.Valid = True
                        pleGrantees.GridView1.SetFocusedRowCellValue(pleGrantees.gcRekeyValid, "1")
                    End If
                    pleGrantees.GridView1.Appearance.Row.BackColor = Nothing
                    If pleGrantees.GridView1.RowCount = mValidator.Grantees.Count Then pleGrantees.GridView1.Appearance.FocusedCell.BackColor = Nothing
                    mValidator.RekeyFields.Item("grantees") = vInfo
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Text is written only when the last selected control is a TextBox. Nothing happens when there
    ''' is none or it is another type.
    ''' </summary>
    Sub SendTextToLastSelectedControl(ByVal text As String)
        If _LastSelectedControl Is Nothing Then Exit Sub
        If Not TypeOf _LastSelectedControl Is TextBox Then Exit Sub
        _LastSelectedControl.Text = text
    End Sub
    ''' <summary>
    ''' Reads the auto-numbering flag for a department. That is normally the current user's
    ''' department, but for a birth or death record it is the department named in the matching
    ''' option.
    ''' </summary>
    Function UseAutoDocNumber() As Boolean
        'Checks if the department flag for Auto assign Doc no is present.
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim BlnResult As Boolean = False
        Dim deptid As Integer = CurrentUser.CurrentDeptID
        ' Val turns the option text into a number, so a missing or non-numeric option gives
        ' department 0.
        If _birthDeath IsNot Nothing Then deptid = Val(AppOptions.GetOption(If(_birthDeath.Type = Tyler.BirthAndDeath.Enums.Types.Birth, Tyler.BirthAndDeath.Options.Keys.BirthDepartment, Tyler.BirthAndDeath.Options.Keys.DeathDepartment)))
        cn.ConnectionString = DBConStr
        Try
        cn.Open()
        Dim strSQL As String = "SELECT UseAutoNumberDirectIndex FROM Departments WHERE DeptID = " & deptid
        cmd.Connection = cn
        cmd.CommandText = strSQL
        ' The scalar is stored in a Boolean and then compared with SQL_TRUE; True is returned only
        ' on a match.
        BlnResult = cmd.ExecuteScalar()
        If BlnResult = SQL_TRUE Then
            BlnResult = True
        Else
            BlnResult = False
        End If
        Finally
        cmd.Dispose()
        cn.Close()
        cn.Dispose()
        End Try
        Return BlnResult
    End Function
End Class
End Namespace
