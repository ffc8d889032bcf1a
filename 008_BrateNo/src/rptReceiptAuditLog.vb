Namespace BrateNo
''' <summary>
''' The receipt changes and voids logged in the chosen range: one row per log entry, with the field
''' changes of the entry (EventDetails rows of the ReceiptEventDetails relation) listed below it.
''' frmReceiptAuditReport hands it the DataSet (DataMember "EventLogs") and the criteria text.
''' </summary>
Public Class rptReceiptAuditLog

    Public CriteriaString As String
    Public DoShading As Boolean

    Private _rowCount As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptReceiptAuditLog_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        _rowCount += 1
        If DoShading Then
            If _rowCount Mod 2 = 0 Then
                Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = System.Drawing.Color.White
            End If
        Else
            Line1.Visible = True
        End If

        ' The field changes of this entry, one a line; none when the entry logged no fields.
        txtChangeDetails.Text = ""
        Dim data = TryCast(DataSource, DataSet)
        If data Is Nothing OrElse Not data.Relations.Contains("ReceiptEventDetails") Then Return
        For Each logRow As DataRow In data.Tables("EventLogs").Select("EntryID = " & Val(Fields("EntryID").Value & ""))
            For Each detailRow As DataRow In logRow.GetChildRows("ReceiptEventDetails")
                txtChangeDetails.Text &= If(txtChangeDetails.Text = "", "", vbCrLf) & detailRow("Details") & ""
            Next
        Next
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
End Class
End Namespace
