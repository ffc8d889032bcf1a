' Formats the payments subreport of a customer statement and exchanges values with its parent
' rptCustomerStatement. ReportStart copies the parent's memo and party switches into fields. The
' group header and each detail section read those fields to show or hide labels and text boxes.
' Detail formatting walks the "Receipted" table with its own row counter. ReportEnd writes the
' totals back into the parent's fields.
Imports System.ComponentModel
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Namespace BrateNo
Partial Public Class rptSubCustStmtPayments


    ''' <summary>
    ''' Index of the next "Receipted" row to inspect; it advances by one per Detail format, so it
    ''' assumes one detail per row in data-source order.
    ''' </summary>
    Private mRow As Integer

    Private ShowMemo As Boolean

    Private ShowParties As Boolean

#Region " ActiveReports Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the ActiveReport Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        If ShowParties Then
            Me.lblGrantee.Visible = True
            Me.lblGrantor.Visible = True
        Else
            Me.lblGrantee.Visible = False
            Me.lblGrantor.Visible = False
        End If
    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

        Dim row As DataRow
        ' Past the last row nothing is changed, so the controls keep the previous row's visibility
        ' and positions.
        If CType(DataSource, DataSet).Tables("Receipted").Rows.Count > mRow Then

            row = CType(DataSource, DataSet).Tables("Receipted").Rows(mRow)
            mRow = mRow + 1

            If ShowMemo And row("Memo") <> "" Then
                Me.lblMemo.Visible = True
                Me.txtMemo.Visible = True
            Else
                Me.lblMemo.Visible = False
                Me.txtMemo.Visible = False
            End If

            If ShowParties Then

                ' When either party is present, both party boxes sit at 0.188 and the memo moves
                ' down to 0.376 below them; otherwise the memo moves up to 0.188.
                If row("Grantor") <> "" Or row("Grantee") <> "" Then
                    Me.txtGrantor.Visible = True
                    Me.txtGrantor.Top = 0.188
                    Me.txtGrantee.Visible = True
                    Me.txtGrantee.Top = 0.188

                    Me.lblMemo.Top = 0.376
                    Me.txtMemo.Top = 0.376
                Else
                    Me.txtGrantor.Visible = False
                    Me.txtGrantee.Visible = False
                    Me.txtMemo.Top = 0.188
                    Me.lblMemo.Top = 0.188
                End If
            Else
                Me.txtGrantee.Visible = False
                Me.txtGrantor.Visible = False
                Me.txtMemo.Top = 0.188
                Me.lblMemo.Top = 0.188
            End If
        End If
    End Sub

    Private Sub rptSubCustStmtPayments_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        Dim CustStmtParent As rptCustomerStatement = CType(Me.ParentReport, rptCustomerStatement)
        ' Passes the totals to the parent once the subreport has run.
        CustStmtParent.dTotalOutstanding = Me.txtTotalAmount.Value
        CustStmtParent.dTotalDebited = Me.txtTotalDebited.Value
        CustStmtParent.dTotalCharged = Me.txtTotalCharged.Value
    End Sub

    Private Sub rptSubCustStmtPayments_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim CustStmtParent As rptCustomerStatement = CType(Me.ParentReport, rptCustomerStatement)
        ShowMemo = CustStmtParent.ShowMemo
        ShowParties = CustStmtParent.bShowParties
    End Sub
End Class
End Namespace
