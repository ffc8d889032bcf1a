' Loads and saves mortgage-registration settings through AppOptions, filling combo boxes and a
' list from ServerDataDC queries. LoadOptions must run first. It fills the combos and the two
' name-keyed collections, then LoadSavedValues maps each stored ID back to a display name. Save
' reverses this: it looks up the selected text in those collections to store an ID, or stores an
' empty string when nothing matches. The edit handlers open frmInstruments modally and reload the
' instrument combo and list once it closes.
Namespace BrateNo
Public Class MortgageRegistrationsOptionControl

    ''' <summary>
    ''' Holds NameValuePair items keyed by instrument name, so Save can turn the combo's displayed
    ''' text back into an ID; each name must be unique for Add to succeed.
    ''' </summary>
    Private Property RegInstruments As New Collection
    Private Property RegFeeInputs As New Collection

    Sub LoadOptions()

        ' The lists and collections are filled before LoadSavedValues, which matches stored IDs
        ' against RegInstruments and RegFeeInputs.
        LoadInstrumentList()
        LoadInstruments()
        LoadFeeInputs()
        LoadFeeCodes()

        LoadSavedValues()

    End Sub

    Private Sub LoadSavedValues()

        Dim regInstID As String = AppOptions.GetOption("mortgage_reg_fee_inst")
        If regInstID <> "" Then
            ' Compares each pair's Value with the stored ID. For example, a stored "12" matching
            ' the pair for an instrument with ID 12 sets the combo text to that instrument's name;
            ' with no match the combo is left as it was.
            For Each r In RegInstruments
                If r.Value = regInstID Then
                    cboMortgageRegInst.Text = r.Name
                    Exit For
                End If
            Next
        End If

        Dim feeInputID As String = AppOptions.GetOption("mortgage_fee_input")
        If feeInputID <> "" Then
            For Each f In RegFeeInputs
                If f.Value = feeInputID Then
                    cboMortgageFeeInput.Text = f.Name
                    Exit For
                End If
            Next
        End If

        ' Only the exact string "yes" checks the box; an empty or missing option leaves it
        ' unchecked.
        chkExcludeOptionalMortgagesFromReport.Checked = AppOptions.GetOption("exclude_optional_mortgages") = "yes"

        cboMortgageRegFeeCode.Text = AppOptions.GetOption("mortgage_reg_fee_code")
        cboHeritageTrustFeeCode.Text = AppOptions.GetOption("heritage_trust_fee_code")
        txtMortgageRegEmail.Text = AppOptions.GetOption("mortgage_reg_email")
        txtMortgageDisclaimer.Text = AppOptions.GetOption("mortgage_disclaimer")

    End Sub

    Private Sub LoadFeeCodes()

        Using context As New ServerDataDC

            ' Concatenating with "" turns a null LabelCode into "", so both null and empty codes
            ' are excluded; the same distinct list then fills both fee-code combos.
            Dim feeCodes = (From fi In context.FeeItems Where String.Concat(fi.LabelCode, "") <> "" Order By fi.LabelCode Select fi.LabelCode)

            cboMortgageRegFeeCode.Items.Clear()
            cboHeritageTrustFeeCode.Items.Clear()
            For Each feeCode In feeCodes.Distinct.ToList
                cboMortgageRegFeeCode.Items.Add(feeCode)
                cboHeritageTrustFeeCode.Items.Add(feeCode)
            Next

        End Using

    End Sub

    Private Sub LoadInstruments()

        Using context As New ServerDataDC

            Dim instruments = (From i In context.Instruments Where i.IsDocumentType And i.Active Order By i.Name)

            cboMortgageRegInst.Items.Clear()
            ' The blank first entry lets the user pick no instrument, which Save stores as "".
            cboMortgageRegInst.Items.Add("")
            RegInstruments.Clear()

            For Each inst In instruments.ToList
                cboMortgageRegInst.Items.Add(New NameValuePair(inst.Name, inst.InstrumentID))
                RegInstruments.Add(New NameValuePair(inst.Name, inst.InstrumentID), inst.Name)
            Next

        End Using

        ' Showing Name makes the combo's Text the instrument name, which is the key Save looks up.
        cboMortgageRegInst.DisplayMember = "Name"
        cboMortgageRegInst.ValueMember = "Value"

    End Sub

    Private Sub LoadFeeInputs()

        Using context As New ServerDataDC

            Dim feeInputs = (From fi In context.FeeInputs Where fi.Type = "n" Order By fi.Name)

            cboMortgageFeeInput.Items.Clear()
            cboMortgageFeeInput.Items.Add("")
            For Each fi In feeInputs.ToList
                cboMortgageFeeInput.Items.Add(New NameValuePair(fi.Name, fi.FeeInputID))
                RegFeeInputs.Add(New NameValuePair(fi.Name, fi.FeeInputID), fi.Name)
            Next

        End Using

        cboMortgageFeeInput.DisplayMember = "Name"
        cboMortgageFeeInput.ValueMember = "Value"
    End Sub

    Private Sub LoadInstrumentList()

        lstInstruments.Items.Clear()

        Using context As New ServerDataDC

            ' This list shows instruments flagged for mortgage registration, which is a different
            ' filter from the combo's active document types.
            Dim instruments = (From i In context.Instruments Where i.MortgageRegistration Order By i.Name)
            For Each inst In instruments.ToList
                lstInstruments.Items.Add(inst.Name)
            Next

        End Using

    End Sub

    Sub Save()

        Dim regInst As String = cboMortgageRegInst.Text
        ' Typed text that matches no collection key, or a blank selection, falls to the Else
        ' branch and clears the stored ID.
        If regInst <> "" AndAlso RegInstruments.Contains(regInst) Then
            AppOptions.SetOption("mortgage_reg_fee_inst", CType(RegInstruments(regInst), NameValuePair).Value)
        Else
            AppOptions.SetOption("mortgage_reg_fee_inst", "")
        End If

        Dim feeOpt As String = cboMortgageFeeInput.Text
        If feeOpt <> "" AndAlso RegFeeInputs.Contains(feeOpt) Then
            AppOptions.SetOption("mortgage_fee_input", CType(RegFeeInputs(feeOpt), NameValuePair).Value)
        Else
            AppOptions.SetOption("mortgage_fee_input", "")
        End If

        ' Writes "yes" or "no", the same values LoadSavedValues checks.
        AppOptions.SetOption("exclude_optional_mortgages", IIf(chkExcludeOptionalMortgagesFromReport.Checked, "yes", "no"))

        AppOptions.SetOption("mortgage_reg_fee_code", cboMortgageRegFeeCode.Text)
        AppOptions.SetOption("heritage_trust_fee_code", String.Concat(cboHeritageTrustFeeCode.Text, ""))

        AppOptions.SetOption("mortgage_reg_email", txtMortgageRegEmail.Text)
        AppOptions.SetOption("mortgage_disclaimer", txtMortgageDisclaimer.Text)

    End Sub

    Private Sub linkEditMortgageReg_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkEditMortgageReg.LinkClicked

        Dim dlgInstrument As New frmInstruments

        Using dlgInstrument
            dlgInstrument.ShowDialog()
            ' Both instrument views are reloaded after the dialog closes, so any edits made there
            ' appear here.
            LoadInstruments()
            LoadInstrumentList()
        End Using

    End Sub

    Private Sub btnEditMortgageReg_Click(sender As System.Object, e As System.EventArgs) Handles btnEditMortgageReg.Click

        Dim dlgInstrument As New frmInstruments

        dlgInstrument.ShowDialog()
        LoadInstruments()
        LoadInstrumentList()

    End Sub
End Class
End Namespace
