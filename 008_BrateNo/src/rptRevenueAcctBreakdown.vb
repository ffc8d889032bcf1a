' Fills the report header from an application option, the current date and time, the criteria text
' and an optional replacement title. Each detail row increments a row counter that the group
' header resets, and shows its divider line only when shading is off.
Namespace BrateNo
Partial Public Class rptRevenueAcctBreakdown
    Public CriteriaSelected As String
    Public DoShading As Boolean
    Public SecondaryData As List(Of SummaryRevenueAccountItem)
    Public SecondaryDataMember As String

    Private mRow As Integer

	Private Sub Detail1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail1.Format
		mRow = mRow + 1

		' Line1 stays hidden when DoShading is True, because the method returns here.
		Line1.Visible = False
		If DoShading Then Return

		Line1.Visible = True
	End Sub

	Private Sub rptRevenueAcctBreakdown_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
		lblCountyName.Text = AppOptions.GetOption("county_name")
		lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")

		txtCriteria.Text = CriteriaSelected

        ' An empty ChangeTitle keeps the designer's title.
        If ChangeTitle <> "" Then
            TitleLabel.Text = ChangeTitle
        End If
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageFooter1.BeforePrint
        ' Joins the page number and page count into one footer label.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & _
                         txtPageCount.Text
    End Sub

    Public Property ChangeTitle() As String = ""

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles GroupHeader2.Format
        mRow = 0
    End Sub
End Class
End Namespace
