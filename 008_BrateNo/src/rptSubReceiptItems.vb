Imports BrateNo.Common.POCO

Namespace BrateNo
''' <summary>
''' The items of a receipt in rptReceiptLetter: document, instrument, pages and fees, with the fee
''' items that make up each item's fees listed under it when the breakdown is given.
''' </summary>
Public Class rptSubReceiptItems

    Private ReadOnly _feeItems As List(Of ReceiptFeeItemBreakdown)

    Public Sub New()
        Me.New(New List(Of ReceiptFeeItemBreakdown))
    End Sub

    Public Sub New(ByVal feeItems As List(Of ReceiptFeeItemBreakdown))
        MyBase.New()
        InitializeComponent()
        _feeItems = If(feeItems, New List(Of ReceiptFeeItemBreakdown))
    End Sub

    ''' <summary>One line a fee item of this receipt item, e.g. "Recording fee   $12.00".</summary>
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim itemId = CInt(Val(Fields("ReceiptItemID").Value & ""))
        txtBreakdown.Text = String.Join(vbCrLf, _feeItems.Where(Function(f) f.ReceiptItemId.HasValue AndAlso f.ReceiptItemId.Value = itemId) _
                                                          .Select(Function(f) f.FeeItemName & "   " & Format(f.Amount, "Currency")))
    End Sub
End Class
End Namespace
