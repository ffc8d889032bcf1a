Namespace BrateNo
Partial Public Class frmReceipt

    ''' <summary>
    ''' The charges of each entry, one row a fee item of its instrument's fee structure (FeeItemID,
    ''' the revenue AccountID and the Amount); the receipt saves one charge transaction a row.
    ''' </summary>
    Public dtCharges As DataTable

    ''' <summary>
    ''' The entry's item; the inputs of an internal type its fee items name (pages, parties, amounts:
    ''' what the entry's document takes, which the item leaves out) are asked and counted as well.
    ''' </summary>
    Private Function _NewReceiptItem(ByVal instrumentId As Integer) As Automation.Receipts.ReceiptItem
        Dim item As New Automation.Receipts.ReceiptItem(CurrentUser.CurrentDeptID, instrumentId, 0, -1, 0, "Receipts")
        For Each feeInput In New Services.ReceiptService(SqlConnectionString).GetFeeInputsForFeeStructure(item.FeeStructure.ID, True).Where(Function(i) Not item.FeeStructure.Inputs.Any(Function(f) f.FeeInputID = i.FeeInputID))
            item.FeeStructure.Inputs.Add(New Automation.Receipts.FeeInput With {.FeeInputID = feeInput.FeeInputID, .Name = feeInput.Name, .Code = feeInput.Code, .Type = feeInput.Type, .InternalType = feeInput.InternalType, .SortOrder = feeInput.SortOrder})
        Next
        item.Calculate()
        Return item
    End Function

    ''' <summary>
    ''' The entry's charges become the fee items of the item as calculated; its total is their sum.
    ''' </summary>
    Private Sub _SetEntryCharges(ByVal entry As DataRow, ByVal item As Automation.Receipts.ReceiptItem)
        _RemoveEntryCharges(entry("EntryID"))
        For Each fee In item.FeeStructure.Items
            dtCharges.Rows.Add(entry("EntryID"), fee.FeeItemID, fee.AccountID, fee.Total)
        Next
        entry("AccountID") = If(item.FeeStructure.Items.Any(), item.FeeStructure.Items(0).AccountID, 0)
        entry("ChargeTotal") = item.Amount
    End Sub

    Private Sub _RemoveEntryCharges(ByVal entryId As Integer)
        For Each charge In dtCharges.Select("EntryID = " & entryId)
            charge.Delete()
        Next
    End Sub

    Private Function _NextEntryID() As Integer
        Return If(dtEntries.Rows.Count = 0, 0, CInt(dtEntries.Compute("MAX(EntryID)", ""))) + 1
    End Function

    ''' <summary>
    ''' Adds the instrument chosen as a receipt item charging its fee structure's fees; where its
    ''' fees take inputs (pages, ...) they are asked for at once.
    ''' </summary>
    Private Sub btnAddInstrument_Click(sender As Object, e As EventArgs) Handles btnAddInstrument.Click
        If cboInstrumentType.SelectedValue Is Nothing Then Return
        Dim item = _NewReceiptItem(CInt(cboInstrumentType.SelectedValue))
        Dim entry As DataRow = dtEntries.NewRow
        entry("EntryID") = _NextEntryID()
        entry("DocumentID") = 0
        entry("InstrumentID") = item.InstrumentID
        entry("Description") = item.Description
        dtEntries.Rows.Add(entry)
        _SetEntryCharges(entry, item)
        gvEntries.FocusedRowHandle = gvEntries.RowCount - 1
        If item.FeeStructure.Inputs.Any() Then _EditEntry(entry)
        ShowTotals()
        cboInstrumentType.Focus()
    End Sub

    ''' <summary>
    ''' Edits the entry's charge: each input of its fee structure is asked for (the value given
    ''' before offered) and the fees worked out again; a structure with no inputs has its charge
    ''' typed instead, shared by its fee items as their calculated totals are (each on its own account; the
    ''' cents left over, or all of it where they come to nothing, on the first). An answer left empty (or
    ''' Cancel) leaves the entry as it was.
    ''' </summary>
    Private Sub _EditEntry(ByVal entry As DataRow)
        Dim entryId As Integer = entry("EntryID")
        Dim item = _NewReceiptItem(Val(entry("InstrumentID") & ""))
        If item.FeeStructure.Inputs.Count = 0 Then
            Dim amount As String = InputBox("Charge:", "Edit Charge", Format(Val(entry("ChargeTotal") & ""), "0.00"))
            If Not IsNumeric(amount) Then Return
            Dim fees = item.FeeStructure.Items, calculated As Decimal = item.Amount
            If fees.Count = 0 Then
                _RemoveEntryCharges(entryId)
                dtCharges.Rows.Add(entryId, DBNull.Value, entry("AccountID"), CDec(amount))
                entry("ChargeTotal") = CDec(amount)
            Else
                For Each fee In fees
                    fee.Total = If(calculated = 0, 0D, Math.Round(CDec(amount) * fee.Total / calculated, 2))
                Next
                fees(0).Total += CDec(amount) - item.Amount
                _SetEntryCharges(entry, item)
            End If
        Else
            For Each feeInput In item.FeeStructure.Inputs.OrderBy(Function(i) i.SortOrder)
                Dim given = dtInputs.Select("EntryID = " & entryId & " AND FeeInputID = " & feeInput.FeeInputID)
                Dim value As String = InputBox(feeInput.Name & ":", "Edit Charge", If(given.Length = 0, "", given(0)("Value") & ""))
                If value = "" Then Return
                feeInput.Value = value
            Next
            For Each given In dtInputs.Select("EntryID = " & entryId)
                given.Delete()
            Next
            For Each feeInput In item.FeeStructure.Inputs
                dtInputs.Rows.Add(entryId, feeInput.InternalType, feeInput.Value, feeInput.FeeInputID)
            Next
            item.Calculate()
            _SetEntryCharges(entry, item)
        End If
        ShowTotals()
    End Sub

    Private Function _FocusedEntry() As DataRow
        Return gvEntries.GetDataRow(gvEntries.FocusedRowHandle)
    End Function

    Private Sub btnEditCharge_Click(sender As Object, e As EventArgs) Handles btnEditCharge.Click
        Dim entry = _FocusedEntry()
        If entry IsNot Nothing Then _EditEntry(entry)
    End Sub

    Private Sub gridEntries_DoubleClick(sender As Object, e As EventArgs) Handles gridEntries.DoubleClick
        If btnEditCharge.Enabled Then btnEditCharge.PerformClick()
    End Sub

    ''' <summary>Delete removes the selected entries, Enter edits the one focused.</summary>
    Private Sub gridEntries_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gridEntries.ProcessGridKey
        If e.KeyCode = Keys.Delete AndAlso btnDeleteCharge.Enabled Then
            btnDeleteCharge.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter AndAlso btnEditCharge.Enabled Then
            btnEditCharge.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Adds the focused entry again as many times as the clone box says (once when empty), each
    ''' with its charges and inputs; the copies receipt no document of their own yet.
    ''' </summary>
    Private Sub btnClone_Click(sender As Object, e As EventArgs) Handles btnClone.Click
        Dim entry = _FocusedEntry()
        If entry Is Nothing Then Return
        For i = 1 To Math.Max(1, CInt(Val(txtClone.Text)))
            Dim copy As DataRow = dtEntries.NewRow
            copy.ItemArray = entry.ItemArray
            copy("EntryID") = _NextEntryID()
            copy("ReceiptItemID") = DBNull.Value
            copy("DocumentID") = 0
            dtEntries.Rows.Add(copy)
            For Each charge In dtCharges.Select("EntryID = " & entry("EntryID"))
                dtCharges.Rows.Add(copy("EntryID"), charge("FeeItemID"), charge("AccountID"), charge("Amount"))
            Next
            For Each feeInput In dtInputs.Select("EntryID = " & entry("EntryID"))
                dtInputs.Rows.Add(copy("EntryID"), feeInput("InternalType"), feeInput("Value"), feeInput("FeeInputID"))
            Next
        Next
        txtClone.Text = ""
        ShowTotals()
    End Sub

    ''' <summary>
    ''' The focused entry changes place with the one above (-1) or below (+1), and stays focused;
    ''' the receipt's items are saved in the order shown.
    ''' </summary>
    Private Sub _MoveEntry(ByVal offset As Integer)
        Dim here As Integer = gvEntries.FocusedRowHandle
        Dim there As Integer = here + offset
        If Not gvEntries.IsValidRowHandle(here) OrElse Not gvEntries.IsValidRowHandle(there) Then Return
        Dim a As DataRow = gvEntries.GetDataRow(here), b As DataRow = gvEntries.GetDataRow(there)
        Dim values = a.ItemArray
        a.ItemArray = b.ItemArray
        b.ItemArray = values
        gvEntries.FocusedRowHandle = there
    End Sub

    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs) Handles btnMoveUp.Click
        _MoveEntry(-1)
    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        _MoveEntry(1)
    End Sub

    ''' <summary>Edit, clone and move act on one entry, delete on any chosen.</summary>
    Private Sub gvEntries_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gvEntries.SelectionChanged
        Dim chosen As Integer = gvEntries.GetSelectedRows().Length
        btnEditCharge.Enabled = chosen = 1
        btnClone.Enabled = chosen = 1
        btnMoveUp.Enabled = chosen = 1 AndAlso gvEntries.FocusedRowHandle > 0
        btnMoveDown.Enabled = chosen = 1 AndAlso gvEntries.FocusedRowHandle < gvEntries.RowCount - 1
        btnDeleteCharge.Enabled = chosen > 0
    End Sub

    ''' <summary>Enter adds the instrument typed or chosen.</summary>
    Private Sub cboInstrumentType_KeyDown(sender As Object, e As KeyEventArgs) Handles cboInstrumentType.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboInstrumentType_LostFocus(sender, e)
            btnAddInstrument.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub cboInstrumentType_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboInstrumentType.KeyPress
        ' Enter was taken by KeyDown; without this the box beeps.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub

    ''' <summary>The name typed picks the first instrument it begins; text that names none is cleared.</summary>
    Private Sub cboInstrumentType_LostFocus(sender As Object, e As EventArgs) Handles cboInstrumentType.LostFocus
        If cboInstrumentType.Text = "" Then Return
        Dim index As Integer = cboInstrumentType.FindString(cboInstrumentType.Text)
        If index < 0 Then
            cboInstrumentType.Text = ""
        ElseIf index <> cboInstrumentType.SelectedIndex Then
            cboInstrumentType.SelectedIndex = index
        End If
    End Sub

    ''' <summary>
    ''' The multi-instrument window (a WPF view: it does not open under Mono).
    ''' </summary>
    Private Sub btnAddMultiInstrument_Click(sender As Object, e As EventArgs) Handles btnAddMultiInstrument.Click
        Using multi As New frmMultiInstrument
            multi.ShowDialog(Me)
        End Using
    End Sub

End Class
End Namespace
