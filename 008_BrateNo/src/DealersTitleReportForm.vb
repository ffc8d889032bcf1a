' Shows a dealer title report for an issue date range chosen on this form. The preview button
' requires both dates, loads the report data from the titles repository, runs the report and shows
' it in a preview window placed under this form's owner. This form then hides itself and closes
' only when the preview closes. Loading the form sets up the titles data connection and current
' user the first time they are needed.
Namespace BrateNo
Public Class DealersTitleReportForm
    ''' <summary>
    ''' Set to True once a preview has been shown; after that Cancel only hides the form instead of
    ''' closing it with a Cancel result.
    ''' </summary>
    Dim _previewOpen As Boolean = False
    
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click

        If FromDatePicker.Date Is Nothing Then
            MessageBox.Show("Please enter a date range.", "Enter Range")
            FromDatePicker.Focus()
        ElseIf ToDatePicker.Date Is Nothing Then
            MessageBox.Show("Please enter a date range.", "Enter Range")
            ToDatePicker.Focus()
        Else : Me.Cursor = Cursors.WaitCursor
            Dim rpt As New DealersTitleReport
            Dim pre As New frmPreview(Me)
            Dim r As New CSA.Titles.Data.Repository
            rpt.DataSource = r.TitlesReports.GetDealerReport(FromDatePicker.Date, ToDatePicker.Date)
            ' Both dates are already known to be non-null in this branch, so the text of each
            ' picker is what appears in the criteria line.
            rpt.CriteriaString = "Issue Date Range: " & If(FromDatePicker.Date Is Nothing, "Earliest Date", FromDatePicker.Text) & " - " & If(ToDatePicker.Date Is Nothing, "Present", ToDatePicker.Text)
            rpt.Run()
            pre.arView.Document = rpt.Document
            pre.Text = "Dealer's Title Report"

            ' The preview becomes an MDI child of whichever form owns this one.
            pre.MdiParent = Me.Owner
            ' Closing the preview closes this hidden form too, so it does not stay behind after
            ' the report is gone.
            AddHandler pre.Closing, AddressOf CloseMe
            _previewOpen = True
            pre.Show()
            Me.Cursor = Cursors.Default
            Me.Hide()
        End If

    End Sub

    Private Sub DealersTitleReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The connection and current user are set only when no connection exists yet, so reopening
        ' the form keeps the existing ones.
        If CSA.Titles.DataManager.ConnectionInitialized = False Then
            CSA.Titles.DataManager.InitializeConnection(CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
            CSA.Titles.Domain.EventManager.CurrentUser = New CSA.Titles.Domain.BrateNoUser(CurrentUser.UserName, CurrentUser.UserID, CurrentUser.FullName, CurrentUser.CurrentDept, CurrentUser.CurrentDeptID, CurrentUser.CashDrawerID)
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If _previewOpen Then
            Me.Hide()
        Else : Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub
    Private Sub CloseMe()
        Me.Close()
    End Sub
End Class
End Namespace
