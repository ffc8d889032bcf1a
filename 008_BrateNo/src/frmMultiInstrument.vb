' Shows a ReceiptItemDetail control as a dialog and turns its Accept and Cancel events into the
' dialog result.
Namespace BrateNo
Public Class frmMultiInstrument
    Inherits BrateNo.BratenoFormTemplate

    Private WithEvents _receiptItemDetail As ReceiptItemDetail
    Private Sub _receiptItemDetail_Accept() Handles _receiptItemDetail.Accept
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub _receiptItemDetail_Cancel() Handles _receiptItemDetail.Cancel
        ' When shown with ShowDialog, setting DialogResult alone closes the form.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmMultiInstrument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning the designer control to the WithEvents field is what connects the Accept and
        ' Cancel handlers.
        _receiptItemDetail = ReceiptItemDetail1

    End Sub
End Class
End Namespace
