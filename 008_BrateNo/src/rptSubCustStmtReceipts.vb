' Steps through the Receipts table as each detail formats, binding that receipt's ReceiptItems
' child rows to the nested items subreport and shading alternate rows.
Namespace BrateNo
    Public Class rptSubCustStmtReceipts

        ''' <summary>
        ''' Index of the next Receipts row to bind; it only advances while rows remain.
        ''' </summary>
        Private mRow As Integer

        Private Sub Detail_Format(sender As Object, e As System.EventArgs) Handles Detail.Format
            If CType(DataSource, DataSet).Tables("Receipts").Rows.Count > mRow Then
                Dim dr As DataRow
                dr = CType(DataSource, DataSet).Tables("Receipts").Rows(mRow)

                Me.subItems.Report.DataSource = dr.GetChildRows("ReceiptItems")

                mRow += 1
            End If

            ' Tested after the increment, so the first row (mRow 1) stays plain and the second is
            ' grey.
            If mRow Mod 2 = 0 Then
                Me.Detail.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Me.Detail.BackColor = Nothing
            End If
        End Sub

        Private Sub rptSubCustStmtReceipts_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
            ' Created at start so Detail_Format can set its DataSource.
            Me.subItems.Report = New rptSubCustStmtReceiptItems
        End Sub

    End Class
End Namespace
