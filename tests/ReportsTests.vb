Imports System.Data
Imports System.IO
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Xunit

''' <summary>
''' The program's reports as the report dialogs run them: a report over the rows its dialog fetched,
''' run into pages for the preview.
''' </summary>
Public Class ReportsTests

    Private Shared Function TextOf(ByVal section As Section, ByVal control As String) As String
        Return DirectCast(section.Controls(control), Label).Text
    End Function

    <Fact>
    Public Sub SalesReportListsEachSaleUnderItsJurisdictionBelowTheCountyHeader()
        Dim file As String = New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = TestDatabase.Create()}("Data Source").ToString()
        SqlServer.SqliteFiles.DataFolder = Path.GetDirectoryName(file)
        Assert.True(modMain.SetDatabase("(local)", "BrateNo"))
        modMain.AppOptions.SetOption("county_name", "Lake County")

        ' The rows frmSalesReport hands the report, ordered by jurisdiction.
        Dim sales As New DataTable
        sales.Columns.Add("JurisdictionName")
        sales.Columns.Add("DocNumber")
        sales.Columns.Add("RecordDateTime", GetType(Date))
        sales.Columns.Add("Consideration", GetType(Decimal))
        sales.Columns.Add("Instrument")
        For Each c In {"GrantorX", "GranteeX", "SubdivX", "LotSec", "BlkTown", "Range"}
            sales.Columns.Add(c)
        Next
        sales.Rows.Add("Ada Township", "2024-00017", #1/5/2024 9:30:00 AM#, 125000D, "WARRANTY DEED", "SMITH, JOHN", "JONES, MARY", "OAK HILLS", "4", "2", "")
        sales.Rows.Add("Ada Township", "2024-00023", #1/9/2024 2:10:00 PM#, 89500.5D, "QUIT CLAIM DEED", "BROWN, ANN", "GREEN, TOM", "", "12", "6N", "10W")
        sales.Rows.Add("Lowell", "2024-00031", #1/12/2024 11:00:00 AM#, 240000D, "WARRANTY DEED", "WHITE, JIM", "BLACK, SUE", "RIVER BEND", "7", "1", "")

        Dim report As New BrateNo.rptSales With {.CriteriaString = "Recorded 1/1/2024 - 1/31/2024"}
        report.DataSource = sales
        Dim detail = report.Sections("Detail1")
        Dim group = report.Sections("GroupHeader1")
        Dim printed As New List(Of String)
        Dim jurisdictions As New List(Of String)
        AddHandler detail.BeforePrint, Sub() printed.Add(String.Join("|", TextOf(detail, "txtDocNumber"), TextOf(detail, "txtRecDate"), TextOf(detail, "txtConsideration"), TextOf(detail, "txtGrantor"), TextOf(detail, "txtRge")))
        AddHandler group.BeforePrint, Sub() jurisdictions.Add(TextOf(group, "txtJurisdiction"))

        report.Run()

        Assert.Equal({"Ada Township", "Lowell"}, jurisdictions)
        Assert.Equal({"2024-00017|01/05/2024|$125,000.00|SMITH, JOHN|",
                      "2024-00023|01/09/2024|$89,500.50|BROWN, ANN|10W",
                      "2024-00031|01/12/2024|$240,000.00|WHITE, JIM|"}, printed)
        Dim header = report.Sections("PageHeader1")
        Assert.Equal("Lake County", TextOf(header, "lblCountyName"))
        Assert.Equal("Recorded 1/1/2024 - 1/31/2024", TextOf(header, "lblCriteria"))
        Assert.Equal(1, report.Document.Pages.Count)
    End Sub

End Class
