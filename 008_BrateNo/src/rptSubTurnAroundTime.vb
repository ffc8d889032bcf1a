Namespace BrateNo
''' <summary>
''' The documents of the chosen range that have not come back yet; its pages follow those of rptTurnAroundTime.
''' </summary>
Public Class rptSubTurnAroundTime

    Public CriteriaString As String
    Public DoShading As Boolean

    Private _rowCount As Integer = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptSubTurnAroundTime_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString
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
