Imports BrateNo.Common.POCO

Namespace BrateNo.Forms.ReceiptingAndPayments
Partial Public Class POAForm

    Private Sub _SaveState()
        AppOptions.SetOptionByUser("customer_poa_state", CurrentUser.UserID, _controlStateSerialization.GetState(), Nothing)
    End Sub

    ''' <summary>
    ''' The cash drawers a POA can be taken into (with the drawer of this POA), this one's chosen;
    ''' a new POA is taken into the drawer shown first.
    ''' </summary>
    Private Sub _LoadCashDrawers()
        Dim receiptService As New Services.ReceiptService(SqlConnectionString)
        Dim criteria As New Common.Criteria.CashDrawerCriteria
        If ReceiptId > 0 Then criteria.IncludeCashDrawerFromReceiptIds.Add(ReceiptId)
        cboCashDrawers.DisplayMember = "DisplayText"
        cboCashDrawers.ValueMember = "Value"
        cboCashDrawers.DataSource = receiptService.GetCashDrawersForSelection(criteria)
        If CashDrawerId > 0 Then cboCashDrawers.SelectedValue = CashDrawerId Else CashDrawerId = CInt(Val(cboCashDrawers.SelectedValue & ""))
    End Sub

    ''' <summary>
    ''' Releases this POA's checkout: when locking, whoever holds it; otherwise this user's on this
    ''' workstation.
    ''' </summary>
    Private Sub _CheckIn(ByVal isLocking As Boolean)
        If ReceiptId <= 0 Then Return
        Dim checkOutService As New Services.CheckoutService(SqlConnectionString)
        If isLocking Then
            checkOutService.CheckInByItemIdAndType(ReceiptId, EventLogItemType.POA)
        Else
            checkOutService.CheckIn(ReceiptId, EventLogItemType.POA, CurrentUser.UserID, GetMachineName(), ApplicationId)
        End If
    End Sub

    ''' <summary>
    ''' Checks the POA out to this user unless someone holds it; returns who held it before.
    ''' </summary>
    Private Function _CheckOut() As CheckoutResponse
        If ReceiptId <= 0 Then Return New CheckoutResponse
        Dim checkOutService As New Services.CheckoutService(SqlConnectionString)
        Dim response As CheckoutResponse = checkOutService.IsCheckedOut(ReceiptId, EventLogItemType.POA, CurrentUser.UserID, GetMachineName(), ApplicationId)
        If Not response.IsCheckedOut Then
            checkOutService.CheckOut(ReceiptId, EventLogItemType.POA, CurrentUser.UserID, GetMachineName(), ApplicationId)
        End If
        Return response
    End Function

    ''' <summary>
    ''' Offers each check payment for endorsement, with the office's endorsement text.
    ''' </summary>
    Private Sub _EndorseChecks()
        EndorseChecks(_paymentsDataTable.Rows.Cast(Of DataRow)(), "POA", txtPOANum.Text.Trim(), PoaDatePicker.Date)
    End Sub

    ''' <summary>
    ''' Voids the POA with its transactions for the reason given. A POA whose money has gone onto a
    ''' receipt cannot be voided.
    ''' </summary>
    Private Sub _StartVoid()
        If Not _canVoid Then Return
        Dim receiptService As New Services.ReceiptService(SqlConnectionString)
        If receiptService.DoesPoaHaveReceipt(ReceiptId) Then
            MessageBox.Show("Funds from this POA have been applied to a receipt.  It cannot be voided.", "Void POA", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        _voidMemo = InputBox("Reason for voiding this POA:", "Void POA").Trim()
        If _voidMemo = "" Then Return

        VoidReceiptAndTransactions(ReceiptId, Nothing, "POA Voided", "POA " & txtPOANum.Text & " was voided: " & _voidMemo)

        OpenPOA(ReceiptId)
        If TypeOf MainForm Is frmMain Then CType(MainForm, frmMain).fStart.InvalidateReceipts()
    End Sub

End Class
End Namespace
