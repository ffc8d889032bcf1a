' Edits a caller-supplied cash drawer object in place, showing its name, workstation and active
' flag. The constructor snapshots the fields so Cancel can write them back. OK copies the form
' values onto the object and saves it through the receipt service, letting the user review any
' returned validation items first.
Namespace BrateNo.Forms.ReceiptingAndPayments
Public Class EditCashDrawer
  Private ReadOnly _machineName As String
  Private ReadOnly _originalCashDrawer As BrateNo.Common.POCO.CashDrawer
  Private ReadOnly _cashDrawer As BrateNo.Common.POCO.CashDrawer

  Public Sub New(ByVal isNew As Boolean, ByVal cashDrawer As BrateNo.Common.POCO.CashDrawer)
    InitializeComponent()
    _cashDrawer = cashDrawer
    ' Field-by-field copy rather than a shared reference, so later edits to _cashDrawer leave this
    ' snapshot unchanged.
    _originalCashDrawer = New BrateNo.Common.POCO.CashDrawer() With
                          {.IsActive = _cashDrawer.IsActive,
                           .CashDrawerId = _cashDrawer.CashDrawerId,
                           .Name = _cashDrawer.Name,
                           .Workstation = _cashDrawer.Workstation}
    _machineName = GetMachineName()
    If isNew Then
      Text = "Add Cash Drawer"
    Else
      Text = "Edit Cash Drawer"
    End If
    _LoadFields()
  End Sub
  Private Sub _LoadFields()
    TextBoxName.Text = _cashDrawer.Name
    TextBoxWorkstation.Text = _cashDrawer.Workstation
    CheckboxActive.Checked = _cashDrawer.IsActive
  End Sub

  Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
    ' The caller's object may already hold edits from an earlier OK attempt whose save was
    ' declined, so all four fields are restored.
    _cashDrawer.IsActive = _originalCashDrawer.IsActive
    _cashDrawer.CashDrawerId = _originalCashDrawer.CashDrawerId
    _cashDrawer.Name = _originalCashDrawer.Name
    _cashDrawer.Workstation = _originalCashDrawer.Workstation
  End Sub
  Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

    _cashDrawer.Name = TextBoxName.Text.Trim()
    _cashDrawer.Workstation = TextBoxWorkstation.Text.Trim()
    _cashDrawer.IsActive = CheckboxActive.Checked

    Dim receiptService = New Services.ReceiptService(SqlConnectionString)

    ' When no items come back, result stays OK and there is no second call. Otherwise the items
    ' are shown, and only an OK from that dialog triggers the repeat call with False.
    Dim items = receiptService.SaveCashDrawer(_cashDrawer, True)
    Dim result = DialogResult.OK
    If items.Any() Then
      Using item = New BrateNo.Forms.MiscellaneousDialogs.DisplayValidationResultsForm(items)
        result = item.ShowDialog(Me)
      End Using

      If result = DialogResult.OK Then
        receiptService.SaveCashDrawer(_cashDrawer, False)

      End If
    End If

    ' Saved, the dialog closes with OK; declined warnings keep it open for corrections.
    If result = DialogResult.OK Then DialogResult = DialogResult.OK
  End Sub
  Private Sub ButtonUseCurrentWorkstation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUseCurrentWorkstation.Click
    TextBoxWorkstation.Text = _machineName
  End Sub
  Private Sub TextBoxName_Enter(sender As Object, e As EventArgs) Handles TextBoxName.Enter
    ' BeginInvoke defers the selection until focus handling finishes, so the click that entered
    ' the box does not undo it.
    BeginInvoke(Sub() CType(sender, TextBox).SelectAll())
  End Sub
  Private Sub TextBoxWorkstation_Enter(sender As Object, e As EventArgs) Handles TextBoxWorkstation.Enter
    BeginInvoke(Sub() CType(sender, TextBox).SelectAll())
  End Sub
End Class
End Namespace
