Namespace BrateNo
Partial Public Class frmReceipt

    ' The drawer of the receipt opened, and whether this window holds the receipt checked out.
    Private _cashDrawerId As Integer
    ''' <summary>
    ''' Drives the receipt window's toolbar and buttons: it fills the drawer list, locks or unlocks
    ''' editing, resets the window for a new receipt, and opens the print, detail and endorsement
    ''' views. An iReceiptID of zero marks an unsaved receipt, and a visible lblVoid marks a voided
    ''' one. Together they decide which actions _SetLocked enables and which handlers return early.
    ''' Unlocking checks the receipt out and sets _checkedOut. _CheckIn, run when the window closes
    ''' or a new receipt starts, releases the receipt only while that flag is set.
    ''' </summary>
    Private _checkedOut As Boolean

    ''' <summary>
    ''' The workstation's cash drawers (and the drawer of the receipt opened), its drawer chosen.
    ''' </summary>
    Public Sub LoadCashDrawers()
        Dim criteria As New Global.BrateNo.Common.Criteria.CashDrawerCriteria With {.WorkstationFilter = GetMachineName()}
        ' Adds the open receipt's id so its drawer is listed even when it doesn't belong to this
        ' workstation; an unsaved receipt (id 0) adds nothing.
        If iReceiptID > 0 Then criteria.IncludeCashDrawerFromReceiptIds.Add(iReceiptID)
        cboCashDrawers.DisplayMember = "DisplayText"
        cboCashDrawers.ValueMember = "Value"
        cboCashDrawers.DataSource = New Services.ReceiptService(SqlConnectionString).GetCashDrawersForSelection(criteria)
        ' Selection comes after binding because SelectedValue needs the bound list; a drawer id of
        ' 0 leaves the combo's own selection alone.
        If _cashDrawerId > 0 Then cboCashDrawers.SelectedValue = _cashDrawerId
    End Sub

    ''' <summary>
    ''' A saved receipt opens locked: its charges, payments and details can't be changed until it
    ''' is unlocked. Print, void and email act on a saved receipt.
    ''' </summary>
    Private Sub _SetLocked(ByVal locked As Boolean)
        For Each c As Control In {GroupBox3, GroupBox4, GroupBox6, ReceivedFromGroupBox, btnPayments, btnSave, btnSaveNew}
            c.Enabled = Not locked
        Next
        tbbSave.Enabled = Not locked
        ' A voided receipt can't be unlocked even while locked; void and email depend only on the
        ' receipt being saved, not on the lock state.
        tbbUnlock.Enabled = locked AndAlso Not lblVoid.Visible
        tbbVoidReceipt.Enabled = iReceiptID <> 0 AndAlso Not lblVoid.Visible
        EmailReceiptBarButton.Enabled = iReceiptID <> 0
    End Sub

    ''' <summary>
    ''' Unlocks the receipt to change it, checked out to this user unless someone else holds it.
    ''' </summary>
    Private Sub tbbUnlock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbUnlock.ItemClick
        If iReceiptID = 0 OrElse lblVoid.Visible Then Return
        If Not CurrentUser.HasRights("rec_add") Then
            InsRightsMessage()
            Return
        End If
        Dim checkOutService As New Services.CheckoutService(SqlConnectionString)
        ' If the service reports the receipt checked out, the holder's name and workstation are
        ' shown and the receipt stays locked.
        Dim response = checkOutService.IsCheckedOut(iReceiptID, EventLogItemType.Receipt, CurrentUser.UserID, GetMachineName(), ApplicationId)
        If response.IsCheckedOut Then
            MessageBox.Show("Receipt is currently checked out by " & response.UserFullName & " on " & response.Workstation & ".", "Receipt Checked Out", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        ' _checkedOut is set right after the check-out so that a later _CheckIn releases it; the
        ' asterisk in the title marks the window as editing.
        checkOutService.CheckOut(iReceiptID, EventLogItemType.Receipt, CurrentUser.UserID, GetMachineName(), ApplicationId)
        _checkedOut = True
        _SetLocked(False)
        Me.Text = "Receipt " & txtReceiptNumber.Text & " *"
    End Sub

    Private Sub _CheckIn()
        ' Keeps a window that never unlocked the receipt from checking in a receipt it doesn't
        ' hold.
        If Not _checkedOut Then Return
        Dim checkOutService As New Services.CheckoutService(SqlConnectionString)
        ' Uses the current iReceiptID, so callers must run this before clearing that id.
        checkOutService.CheckIn(iReceiptID, EventLogItemType.Receipt, CurrentUser.UserID, GetMachineName(), ApplicationId)
        _checkedOut = False
    End Sub

    Private Sub frmReceipt_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        _CheckIn()
    End Sub

    ''' <summary>Saves the receipt and starts a new one in the same window.</summary>
    Private Sub btnSaveNew_Click(sender As Object, e As EventArgs) Handles btnSaveNew.Click
        ' Stops if saving fails and keeps the current receipt. The rights check runs only after a
        ' successful save, so a user without rec_add keeps the saved receipt on screen.
        If Not ProcessReceipt() Then Return
        If Not CurrentUser.HasRights("rec_add") Then
            InsRightsMessage()
            Return
        End If
        ' Checks in before iReceiptID is reset to 0, because _CheckIn needs the saved receipt's
        ' id.
        _CheckIn()
        iReceiptID = 0
        _cashDrawerId = 0
        ciCustomer = Nothing
        ciReturnTo = Nothing
        For Each table In {dtEntries, dtInputs, dtCharges, dtPayments}
            table.Rows.Clear()
        Next
        dChange = 0
        sChangeType = ""
        For Each c As Control In {txtReceiptNumber, txtReceivedFrom, txtMemo, lblCustomer, lblReturnTo}
            c.Text = ""
        Next
        lblVoid.Visible = False
        lblPOA.Visible = False
        linkDetails.Visible = False
        ReceiptDatePicker.Date = Today
        txtReceiptTime.Text = Now.ToShortTimeString
        Me.Text = "Receipt"
        ' A new receipt starts editable; with iReceiptID at 0, _SetLocked leaves void and email
        ' disabled.
        _SetLocked(False)
        ShowTotals()
    End Sub

    ''' <summary>The saved receipt (the workstation's receipt layout, else the letter) in the preview, to print from.</summary>
    Private Sub tbbPrint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrint.ItemClick
        If iReceiptID = 0 Then Return
        Dim format As String = AppOptions.GetOptionByWorkstation("receipt_size")
        ' A workstation option ending in .dpr names a custom layout file that prints straight
        ' away. Any other value falls through to the letter report, shown in a preview under the
        ' same MDI parent.
        If format.EndsWith(".dpr") Then
            Dim layout As New CustomLayouts.ReceiptLayout
            layout.Open(format)
            layout.Print(iReceiptID, True)
            Return
        End If
        Dim report As New rptReceiptLetter
        report.GetReportData(iReceiptID)
        report.Run()
        Dim preview As New frmPreview
        preview.arView.Document = report.Document
        preview.Text = "Receipt " & txtReceiptNumber.Text
        preview.MdiParent = Me.MdiParent
        preview.Show()
    End Sub

    Private Sub tbbPrintTrackingReceipt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrintTrackingReceipt.ItemClick
        If iReceiptID <> 0 Then PrintTrackingReceipt(iReceiptID)
    End Sub

    Private Sub tbbViewDetails_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewDetails.ItemClick
        If iReceiptID = 0 Then Return
        Dim infoForm As New frmDocInfo(EventLogItemType.Receipt, iReceiptID, Nothing)
        infoForm.StartPosition = FormStartPosition.CenterScreen
        infoForm.Show(Me)
    End Sub

    ''' <summary>Offers each check paid for endorsement, with the office's endorsement text.</summary>
    Private Sub tbbEndorseChecks_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbEndorseChecks.ItemClick
        ' Matches payment rows whose PaymentType is exactly 'Check'; when none match, a message is
        ' shown instead of the endorsement.
        Dim checks = dtPayments.Select("PaymentType = 'Check'")
        If checks.Length = 0 Then
            MessageBox.Show("There is nothing paid by check on this receipt.", "No check to Endorse")
            Return
        End If
        EndorseChecks(checks, "Rec", txtReceiptNumber.Text, ReceiptDatePicker.Date)
    End Sub

    Private Sub SendEmailCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles SendEmailCheckBox.CheckedChanged
        ' Switches between the coloured and grey email icons to show whether an email will be
        ' sent.
        SendEmailCheckBox.ImageKey = If(SendEmailCheckBox.Checked, "email", "email_gray")
    End Sub

End Class
End Namespace
