' Lays out an ActiveReports report of returned documents, switching between a grouped and a flat
' layout based on the public bGroup flag and filling in the page header and footer text. Callers
' set bGroup and CriteriaString before the report runs, because the format and print handlers read
' them.
Imports GrapeCity.ActiveReports.Document

Namespace BrateNo
Public Class rptReturnDocs
    Public bGroup As Boolean
    Public CriteriaString As String
    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' The grouped layout shows the group footer and the group return-to field, and the flat
        ' layout shows the per-row return-to field instead.
        If bGroup = True Then
            Me.gf2.Visible = True
            Me.txtGroupReturnTo.Visible = True
            Me.txtReturnTo.Visible = False
        Else
            Me.gf2.Visible = False
            Me.txtGroupReturnTo.Visible = False
            Me.txtReturnTo.Visible = True
        End If
    End Sub

    Private Sub gf2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles gf2.Format
        ' The text is compared numerically, so "1" gives the singular label and "3" gives
        ' "Documents".
        If Me.TextBox1.Text = 1.0 Then
            Me.TextBox2.Text = "Document"
        Else
            Me.TextBox2.Text = "Documents"
        End If

    End Sub

    Private Sub gh2_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles gh2.Format
        If bGroup = True Then
            Me.gh2.Visible = True
        Else
            Me.gh2.Visible = False
        End If
    End Sub

    Private Sub PageHeader1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        Me.lblDate.Text = Now.ToLongDateString & " " & Date.Now.ToShortTimeString
        Me.lblCriteria.Text = CriteriaString
        Me.lblCounty.Text = AppOptions.GetOption("county_name") & " " & AppOptions.GetOption("Office_name")
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Builds text such as "Page 2 of 5" from the page number and page count fields.
        Me.txtPageOf.Text = "Page " & Me.TxtPage.Text & " of " & Me.txtPageCount.Text
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub rptReturnDocs_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Me.BookReportLabel.Text = BookLabel
        Me.PageReportLabel.Text = PageLabel
    End Sub
End Class
End Namespace
