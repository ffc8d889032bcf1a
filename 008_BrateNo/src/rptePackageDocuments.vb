' Prints a package report in which each detail row hosts a subreport of that package's documents.
' The report reads CriteriaString, bShowTrustTax and bShowMortgageTax in ReportStart, so they must
' be set before the report runs. ReportStart fills the header, attaches the subreport and picks
' which tax total boxes show. Detail1_Format steps through the Packages table with a counter,
' feeds each row's child rows to the subreport and alternates shading.
Namespace BrateNo
Public Class rptePackageDocuments

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub PageFooter1_AfterPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.AfterPrint

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Reads the current page number and page count from their boxes at print time.
        txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & Me.txtPageCount.Text
    End Sub

    Public CriteriaString As String
    Public bShowTrustTax As Boolean
    Public bShowMortgageTax As Boolean

    Private Sub rptePackageDocuments_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now, "Short Time")
        Me.lblCriteria.Text = Me.CriteriaString
        Me.SubDocuments.Report = New rptePackageDocumentDetails
        ' Trust tax takes precedence when both flags are set. Each branch moves the recording fee
        ' totals left by a different amount.
        If Me.bShowTrustTax = True Then
            txtTotalTrustTax.Visible = True
            txtTotalMortgageTax.Visible = False
            txtTotalDeedTax.Visible = False
            txtGrandTotalTrustTax.Visible = True
            txtGrandTotalMortgageTax.Visible = False
            txtGrandTotalDeedTax.Visible = False
            txtTotalRecordingFees.Left = 5.895
            txtGrandTotalRecordingFees.Left = 5.895
        ElseIf bShowMortgageTax = True Then
            txtTotalTrustTax.Visible = False
            txtTotalMortgageTax.Visible = True
            txtTotalDeedTax.Visible = True
            txtGrandTotalTrustTax.Visible = False
            txtGrandTotalMortgageTax.Visible = True
            txtGrandTotalDeedTax.Visible = True
            txtTotalRecordingFees.Left = 5.145
            txtGrandTotalRecordingFees.Left = 5.145
        Else
            txtTotalTrustTax.Visible = False
            txtTotalMortgageTax.Visible = False
            txtTotalDeedTax.Visible = False
            txtGrandTotalTrustTax.Visible = False
            txtGrandTotalMortgageTax.Visible = False
            txtGrandTotalDeedTax.Visible = False
            txtTotalRecordingFees.Left = 6.56
            txtGrandTotalRecordingFees.Left = 6.56
        End If
    End Sub
    ''' <summary>
    ''' Counts how many Packages rows have been handed to the subreport so far; it also decides the
    ''' row shading.
    ''' </summary>
    Dim mRow As Integer = 0
    Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Expects the DataSource to be a DataSet with a Packages table and a DocSubreport
        ' relation.
        If CType(Me.DataSource, DataSet).Tables("Packages").Rows.Count > mRow Then
            Dim oRow As DataRow = CType(Me.DataSource, DataSet).Tables("Packages").Rows(mRow)
            Me.SubDocuments.Report.DataSource = oRow.GetChildRows("DocSubreport")
            mRow = mRow + 1
        End If
        ' mRow has already been incremented here. The first row gives 1, which is odd, so it is
        ' white; the second gives 2, which is even, so it is gray.
        If mRow / 2 = Int(mRow / 2) Then
            Me.Detail1.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Me.Detail1.BackColor = Color.White
        End If
    End Sub

    Private Sub GroupFooter2_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupFooter2.Format
        ' Wraps the box's bound text, so a value of "X" becomes "Total for X: ".
        Me.VendorTotalTextBox.Text = String.Format("Total for {0}: ", Me.VendorTotalTextBox.Text)
    End Sub

End Class
End Namespace
