' Formats each row of an unpaid-items subreport, showing the memo only when the parent report asks
' for memos and the row has one, and shading alternate rows gray.
Namespace BrateNo
Public Class rptSubCustUnpaid
    Dim mRow As Integer
    Dim ShowMemo As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub rptSubCustUnpaid_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        ' The parent report must be an rptCustOpenItems, or this cast fails.
        Dim rpt As rptCustOpenItems = Me.ParentReport
        ShowMemo = rpt.ShowMemo

    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        Dim dRow As DataRow
        Dim dColor As Color

        ' The Detail section has no row of its own here, so mRow walks the "Unpaid" table one row
        ' per Format call.
        dRow = CType(Me.DataSource, DataSet).Tables("Unpaid").Rows(mRow)
        mRow = mRow + 1

        If ShowMemo And dRow("Memo") <> "" Then
            lblMemo.Visible = True
            txtMemo.Visible = True
        Else
            lblMemo.Visible = False
            txtMemo.Visible = False
        End If

        ' mRow is already incremented, so the first row (mRow 1) stays plain and the second (mRow
        ' 2) is gray.
        If mRow Mod 2 = 0 Then
            Detail.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
        Else
            Detail.BackColor = dColor.Empty
        End If
    End Sub

End Class
End Namespace
