' Feeds each detail band the next receipt row's item and payment child rows through two
' subreports, shading every second band grey.
Namespace BrateNo
Public Class rptSubCustReceipts

    ''' <summary>
    ''' Index of the next Receipts row to bind; rises once per band.
    ''' </summary>
    Dim mRow As Integer

    Private Sub rptSubCustReceipts_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        subItems.Report = New rptSubCustReceiptItems
        subPayments.Report = New rptSubCustPayments
    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

        Dim dr As DataRow
        Dim objColor As Color
        If CType(DataSource, DataSet).Tables("Receipts").Rows.Count > mRow Then
            dr = CType(DataSource, DataSet).Tables("Receipts").Rows(mRow)
            subItems.Report.DataSource = dr.GetChildRows("ReceiptItems")
            subPayments.Report.DataSource = dr.GetChildRows("ReceiptPayments")
            mRow += 1
        End If

        ' Checked after the increment: band one has mRow 1 and the default colour, band two has 2
        ' and turns grey.
        If mRow Mod 2 = 0 Then
            Me.Detail.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Me.Detail.BackColor = objColor
        End If
    End Sub

End Class
End Namespace
