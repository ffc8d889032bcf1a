Namespace BrateNo
''' <summary>
''' The returned documents of the chosen range with the days each took to come back. frmTurnAroundTimeReport hands it the rows (DataMember "Documents"), the criteria text and the count of documents returned within the compliance days.
''' </summary>
Public Class rptTurnAroundTime

    Public CriteriaString As String
    Public DoShading As Boolean
    ''' <summary>How many of the documents came back within the compliance days.</summary>
    Public iComplianceDocs As Integer

    Private _rowCount As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptTurnAroundTime_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString
        txtCompliant.Text = iComplianceDocs
    End Sub

    ''' <summary>With shading every second row is gray; without it a rule separates the rows.</summary>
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
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
End Class
End Namespace
