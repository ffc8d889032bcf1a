Imports GrapeCity.ActiveReports

Namespace BrateNo.Reports
    Partial Class RevenueSummaryByMonthReport
        Inherits Global.GrapeCity.ActiveReports.SectionReport

        'Component overrides dispose to clean up the component list.
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
            End If
            MyBase.Dispose(disposing)
        End Sub

        'Required by the ActiveReports Designer
        Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
        Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter

        'NOTE: The following procedure is required by the ActiveReports Designer
        'It can be modified using the ActiveReports Designer.
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RevenueSummaryByMonthReport))
            Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
            Me.LabelGroup1Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup2Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup3Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup4Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup5Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup6Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup7Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup8Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup9Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup10Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup11Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelGroup12Name = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.LabelDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.TextBoxCriteria = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
            Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
            Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
            Me.TextBoxPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.GroupHeaderReceiptYearAndMonth = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
            Me.TextBoxReceiptYearAndMonth = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup1Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup2Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup3Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup4Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup5Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup6Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup7Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup8Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup9Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup10Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup11Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup12Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxMonthTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.LineSeparator = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.GroupFooterReceiptNumber = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
            Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
            Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
            Me.TextBoxGroup1ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup2ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup3ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup4ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup5ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup6ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup7ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup8ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup9ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup10ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup11ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxGroup12ReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.TextBoxReportTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
            CType(Me.LabelGroup1Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup2Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup3Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup4Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup5Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup6Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup7Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup8Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup9Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup10Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup11Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelGroup12Name, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.LabelDate, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxPage, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxReceiptYearAndMonth, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup1Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup2Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup3Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup4Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup5Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup6Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup7Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup8Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup9Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup10Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup11Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup12Total, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxMonthTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup1ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup2ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup3ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup4ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup5ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup6ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup7ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup8ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup9ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup10ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup11ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxGroup12ReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.TextBoxReportTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
            '
            'PageHeader
            '
            Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LabelGroup1Name, Me.LabelGroup2Name, Me.LabelGroup3Name, Me.LabelGroup4Name, Me.LabelGroup5Name, Me.LabelGroup6Name, Me.LabelGroup7Name, Me.LabelGroup8Name, Me.LabelGroup9Name, Me.LabelGroup10Name, Me.LabelGroup11Name, Me.LabelGroup12Name, Me.Label2, Me.LabelCountyName, Me.LabelDate, Me.Label3, Me.TextBoxCriteria, Me.Line, Me.Line1, Me.Label4})
            Me.PageHeader.Height = 0.9442502!
            Me.PageHeader.Name = "PageHeader"
            '
            'LabelGroup1Name
            '
            Me.LabelGroup1Name.Height = 0.3520002!
            Me.LabelGroup1Name.HyperLink = Nothing
            Me.LabelGroup1Name.Left = 1.329!
            Me.LabelGroup1Name.Name = "LabelGroup1Name"
            Me.LabelGroup1Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-font-vertical: none; ddo-wrap-mod" & _
                "e: inherit"
            Me.LabelGroup1Name.Text = "Group 1 Name"
            Me.LabelGroup1Name.Top = 0.561!
            Me.LabelGroup1Name.Visible = False
            Me.LabelGroup1Name.Width = 0.8675857!
            '
            'LabelGroup2Name
            '
            Me.LabelGroup2Name.Height = 0.3520002!
            Me.LabelGroup2Name.HyperLink = Nothing
            Me.LabelGroup2Name.Left = 2.233502!
            Me.LabelGroup2Name.Name = "LabelGroup2Name"
            Me.LabelGroup2Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup2Name.Text = "Group 2 Name"
            Me.LabelGroup2Name.Top = 0.561!
            Me.LabelGroup2Name.Visible = False
            Me.LabelGroup2Name.Width = 0.8675854!
            '
            'LabelGroup3Name
            '
            Me.LabelGroup3Name.Height = 0.3520002!
            Me.LabelGroup3Name.HyperLink = Nothing
            Me.LabelGroup3Name.Left = 3.138002!
            Me.LabelGroup3Name.Name = "LabelGroup3Name"
            Me.LabelGroup3Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup3Name.Text = "Group 3 Name"
            Me.LabelGroup3Name.Top = 0.561!
            Me.LabelGroup3Name.Visible = False
            Me.LabelGroup3Name.Width = 0.8675847!
            '
            'LabelGroup4Name
            '
            Me.LabelGroup4Name.Height = 0.3520002!
            Me.LabelGroup4Name.HyperLink = Nothing
            Me.LabelGroup4Name.Left = 4.042502!
            Me.LabelGroup4Name.Name = "LabelGroup4Name"
            Me.LabelGroup4Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup4Name.Text = "Group 4 Name"
            Me.LabelGroup4Name.Top = 0.561!
            Me.LabelGroup4Name.Visible = False
            Me.LabelGroup4Name.Width = 0.8675847!
            '
            'LabelGroup5Name
            '
            Me.LabelGroup5Name.Height = 0.3520002!
            Me.LabelGroup5Name.HyperLink = Nothing
            Me.LabelGroup5Name.Left = 4.947002!
            Me.LabelGroup5Name.Name = "LabelGroup5Name"
            Me.LabelGroup5Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup5Name.Text = "Group 5 Name"
            Me.LabelGroup5Name.Top = 0.561!
            Me.LabelGroup5Name.Visible = False
            Me.LabelGroup5Name.Width = 0.8675847!
            '
            'LabelGroup6Name
            '
            Me.LabelGroup6Name.Height = 0.3520002!
            Me.LabelGroup6Name.HyperLink = Nothing
            Me.LabelGroup6Name.Left = 5.851502!
            Me.LabelGroup6Name.Name = "LabelGroup6Name"
            Me.LabelGroup6Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup6Name.Text = "Group 6 Name"
            Me.LabelGroup6Name.Top = 0.561!
            Me.LabelGroup6Name.Visible = False
            Me.LabelGroup6Name.Width = 0.8675847!
            '
            'LabelGroup7Name
            '
            Me.LabelGroup7Name.Height = 0.3520002!
            Me.LabelGroup7Name.HyperLink = Nothing
            Me.LabelGroup7Name.Left = 6.756002!
            Me.LabelGroup7Name.Name = "LabelGroup7Name"
            Me.LabelGroup7Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup7Name.Text = "Group 7 Name"
            Me.LabelGroup7Name.Top = 0.561!
            Me.LabelGroup7Name.Visible = False
            Me.LabelGroup7Name.Width = 0.8675852!
            '
            'LabelGroup8Name
            '
            Me.LabelGroup8Name.Height = 0.3520002!
            Me.LabelGroup8Name.HyperLink = Nothing
            Me.LabelGroup8Name.Left = 7.660503!
            Me.LabelGroup8Name.Name = "LabelGroup8Name"
            Me.LabelGroup8Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup8Name.Text = "Group 8 Name"
            Me.LabelGroup8Name.Top = 0.561!
            Me.LabelGroup8Name.Visible = False
            Me.LabelGroup8Name.Width = 0.8675842!
            '
            'LabelGroup9Name
            '
            Me.LabelGroup9Name.Height = 0.3520002!
            Me.LabelGroup9Name.HyperLink = Nothing
            Me.LabelGroup9Name.Left = 8.565002!
            Me.LabelGroup9Name.Name = "LabelGroup9Name"
            Me.LabelGroup9Name.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup9Name.Text = "Group 9 Name"
            Me.LabelGroup9Name.Top = 0.561!
            Me.LabelGroup9Name.Visible = False
            Me.LabelGroup9Name.Width = 0.8675842!
            '
            'LabelGroup10Name
            '
            Me.LabelGroup10Name.DataField = ""
            Me.LabelGroup10Name.Height = 0.3520002!
            Me.LabelGroup10Name.HyperLink = Nothing
            Me.LabelGroup10Name.Left = 9.469501!
            Me.LabelGroup10Name.Name = "LabelGroup10Name"
            Me.LabelGroup10Name.Style = "color: Black; font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-ali" & _
                "gn: right; vertical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup10Name.Text = "Group 10 Name"
            Me.LabelGroup10Name.Top = 0.561!
            Me.LabelGroup10Name.Visible = False
            Me.LabelGroup10Name.Width = 0.8675842!
            '
            'LabelGroup11Name
            '
            Me.LabelGroup11Name.DataField = ""
            Me.LabelGroup11Name.Height = 0.3520002!
            Me.LabelGroup11Name.HyperLink = Nothing
            Me.LabelGroup11Name.Left = 10.374!
            Me.LabelGroup11Name.Name = "LabelGroup11Name"
            Me.LabelGroup11Name.Style = "color: Black; font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-ali" & _
                "gn: right; vertical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.LabelGroup11Name.Text = "Group 11 Name"
            Me.LabelGroup11Name.Top = 0.561!
            Me.LabelGroup11Name.Visible = False
            Me.LabelGroup11Name.Width = 0.8675842!
            '
            'LabelGroup12Name
            '
            Me.LabelGroup12Name.DataField = ""
            Me.LabelGroup12Name.Height = 0.3520002!
            Me.LabelGroup12Name.HyperLink = Nothing
            Me.LabelGroup12Name.Left = 11.2785!
            Me.LabelGroup12Name.Name = "LabelGroup12Name"
            Me.LabelGroup12Name.Style = "color: Black; font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-ali" & _
                "gn: right; vertical-align: bottom; white-space: inherit; ddo-font-vertical: true;" & _
                " ddo-wrap-mode: inherit"
            Me.LabelGroup12Name.Text = "Group 12 Name"
            Me.LabelGroup12Name.Top = 0.561!
            Me.LabelGroup12Name.Visible = False
            Me.LabelGroup12Name.Width = 0.8675852!
            '
            'Label2
            '
            Me.Label2.DataField = ""
            Me.Label2.Height = 0.3520002!
            Me.Label2.HyperLink = Nothing
            Me.Label2.Left = 12.219!
            Me.Label2.Name = "Label2"
            Me.Label2.Style = "color: Black; font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-ali" & _
                "gn: left; vertical-align: bottom; white-space: inherit; ddo-wrap-mode: inherit"
            Me.Label2.Text = "                         Total "
            Me.Label2.Top = 0.578!
            Me.Label2.Width = 1.180585!
            '
            'LabelCountyName
            '
            Me.LabelCountyName.Height = 0.1875!
            Me.LabelCountyName.HyperLink = Nothing
            Me.LabelCountyName.Left = 11.273!
            Me.LabelCountyName.Name = "LabelCountyName"
            Me.LabelCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
                "o-char-set: 0"
            Me.LabelCountyName.Text = "County Name"
            Me.LabelCountyName.Top = 0.08050001!
            Me.LabelCountyName.Width = 2.125!
            '
            'LabelDate
            '
            Me.LabelDate.Height = 0.1875!
            Me.LabelDate.HyperLink = Nothing
            Me.LabelDate.Left = 11.023!
            Me.LabelDate.Name = "LabelDate"
            Me.LabelDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
            Me.LabelDate.Text = Nothing
            Me.LabelDate.Top = 0.268!
            Me.LabelDate.Width = 2.375!
            '
            'Label3
            '
            Me.Label3.Height = 0.25!
            Me.Label3.HyperLink = Nothing
            Me.Label3.Left = 0.03900003!
            Me.Label3.Name = "Label3"
            Me.Label3.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
            Me.Label3.Text = "Revenue Summary By Month"
            Me.Label3.Top = 0.018!
            Me.Label3.Width = 3.0625!
            '
            'TextBoxCriteria
            '
            Me.TextBoxCriteria.Height = 0.188!
            Me.TextBoxCriteria.Left = 0.03849983!
            Me.TextBoxCriteria.Name = "TextBoxCriteria"
            Me.TextBoxCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
            Me.TextBoxCriteria.Text = Nothing
            Me.TextBoxCriteria.Top = 0.2675!
            Me.TextBoxCriteria.Width = 10.9325!
            '
            'Line
            '
            Me.Line.Height = 0R
            Me.Line.Left = 0.039!
            Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
            Me.Line.LineWeight = 4.0!
            Me.Line.Name = "Line"
            Me.Line.Top = 0.5190001!
            Me.Line.Width = 13.361!
            Me.Line.X1 = 0.039!
            Me.Line.X2 = 13.4!
            Me.Line.Y1 = 0.5190001!
            Me.Line.Y2 = 0.5190001!
            '
            'Line1
            '
            Me.Line1.Height = 0R
            Me.Line1.Left = 0.039!
            Me.Line1.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
            Me.Line1.LineWeight = 3.0!
            Me.Line1.Name = "Line1"
            Me.Line1.Top = 0.93!
            Me.Line1.Width = 13.361!
            Me.Line1.X1 = 0.039!
            Me.Line1.X2 = 13.4!
            Me.Line1.Y1 = 0.93!
            Me.Line1.Y2 = 0.93!
            '
            'Label4
            '
            Me.Label4.Height = 0.2580002!
            Me.Label4.HyperLink = Nothing
            Me.Label4.Left = 0.03800011!
            Me.Label4.Name = "Label4"
            Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: left; verti" & _
                "cal-align: bottom; white-space: inherit; ddo-font-vertical: none; ddo-wrap-mode:" & _
                " inherit"
            Me.Label4.Text = "Month"
            Me.Label4.Top = 0.655!
            Me.Label4.Width = 0.8675854!
            '
            'Detail
            '
            Me.Detail.Height = 0!
            Me.Detail.Name = "Detail"
            Me.Detail.Visible = False
            '
            'PageFooter
            '
            Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Picture, Me.TextBoxPageCount, Me.TextBoxPage, Me.TextBoxPageOf})
            Me.PageFooter.Height = 0.4375!
            Me.PageFooter.Name = "PageFooter"
            '
            'Picture
            '
            Me.Picture.Height = 0.4375!
            Me.Picture.HyperLink = Nothing
            Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
            Me.Picture.Left = 0.0!
            Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.Picture.Name = "Picture"
            Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
            Me.Picture.Top = 0!
            Me.Picture.Width = 2.0!
            '
            'TextBoxPageCount
            '
            Me.TextBoxPageCount.Height = 0.2!
            Me.TextBoxPageCount.Left = 2.4945!
            Me.TextBoxPageCount.Name = "TextBoxPageCount"
            Me.TextBoxPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
            Me.TextBoxPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
            Me.TextBoxPageCount.Text = Nothing
            Me.TextBoxPageCount.Top = 0.14!
            Me.TextBoxPageCount.Visible = False
            Me.TextBoxPageCount.Width = 0.375!
            '
            'TextBoxPage
            '
            Me.TextBoxPage.Height = 0.2!
            Me.TextBoxPage.Left = 2.057!
            Me.TextBoxPage.Name = "TextBoxPage"
            Me.TextBoxPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
            Me.TextBoxPage.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
            Me.TextBoxPage.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
            Me.TextBoxPage.Text = Nothing
            Me.TextBoxPage.Top = 0.14!
            Me.TextBoxPage.Visible = False
            Me.TextBoxPage.Width = 0.375!
            '
            'TextBoxPageOf
            '
            Me.TextBoxPageOf.Height = 0.2!
            Me.TextBoxPageOf.Left = 11.712!
            Me.TextBoxPageOf.Name = "TextBoxPageOf"
            Me.TextBoxPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
            Me.TextBoxPageOf.Text = Nothing
            Me.TextBoxPageOf.Top = 0.14!
            Me.TextBoxPageOf.Width = 1.6875!
            '
            'GroupHeaderReceiptYearAndMonth
            '
            Me.GroupHeaderReceiptYearAndMonth.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBoxReceiptYearAndMonth, Me.TextBoxGroup1Total, Me.TextBoxGroup2Total, Me.TextBoxGroup3Total, Me.TextBoxGroup4Total, Me.TextBoxGroup5Total, Me.TextBoxGroup6Total, Me.TextBoxGroup7Total, Me.TextBoxGroup8Total, Me.TextBoxGroup9Total, Me.TextBoxGroup10Total, Me.TextBoxGroup11Total, Me.TextBoxGroup12Total, Me.TextBoxMonthTotal, Me.LineSeparator})
            Me.GroupHeaderReceiptYearAndMonth.DataField = "ReceiptYearAndMonth"
            Me.GroupHeaderReceiptYearAndMonth.Height = 0.2176667!
            Me.GroupHeaderReceiptYearAndMonth.Name = "GroupHeaderReceiptYearAndMonth"
            '
            'TextBoxReceiptYearAndMonth
            '
            Me.TextBoxReceiptYearAndMonth.DataField = "MonthAndYearDisplay"
            Me.TextBoxReceiptYearAndMonth.Height = 0.2!
            Me.TextBoxReceiptYearAndMonth.Left = 0.038!
            Me.TextBoxReceiptYearAndMonth.Name = "TextBoxReceiptYearAndMonth"
            Me.TextBoxReceiptYearAndMonth.Style = "font-family: Tahoma; font-size: 8.25pt"
            Me.TextBoxReceiptYearAndMonth.Text = "Receipt Year & Month"
            Me.TextBoxReceiptYearAndMonth.Top = 0!
            Me.TextBoxReceiptYearAndMonth.Width = 1.229!
            '
            'TextBoxGroup1Total
            '
            Me.TextBoxGroup1Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup1Total.DataField = "Group1Total"
            Me.TextBoxGroup1Total.Height = 0.2!
            Me.TextBoxGroup1Total.Left = 1.329!
            Me.TextBoxGroup1Total.Name = "TextBoxGroup1Total"
            Me.TextBoxGroup1Total.OutputFormat = resources.GetString("TextBoxGroup1Total.OutputFormat")
            Me.TextBoxGroup1Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup1Total.Text = "Group 1 Total"
            Me.TextBoxGroup1Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup1Total.Visible = False
            Me.TextBoxGroup1Total.Width = 0.8675857!
            '
            'TextBoxGroup2Total
            '
            Me.TextBoxGroup2Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup2Total.DataField = "Group2Total"
            Me.TextBoxGroup2Total.Height = 0.2!
            Me.TextBoxGroup2Total.Left = 2.233502!
            Me.TextBoxGroup2Total.Name = "TextBoxGroup2Total"
            Me.TextBoxGroup2Total.OutputFormat = resources.GetString("TextBoxGroup2Total.OutputFormat")
            Me.TextBoxGroup2Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup2Total.Text = "Group 2 Total"
            Me.TextBoxGroup2Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup2Total.Visible = False
            Me.TextBoxGroup2Total.Width = 0.8675857!
            '
            'TextBoxGroup3Total
            '
            Me.TextBoxGroup3Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup3Total.DataField = "Group3Total"
            Me.TextBoxGroup3Total.Height = 0.2!
            Me.TextBoxGroup3Total.Left = 3.138002!
            Me.TextBoxGroup3Total.Name = "TextBoxGroup3Total"
            Me.TextBoxGroup3Total.OutputFormat = resources.GetString("TextBoxGroup3Total.OutputFormat")
            Me.TextBoxGroup3Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup3Total.Text = "Group 3 Total"
            Me.TextBoxGroup3Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup3Total.Visible = False
            Me.TextBoxGroup3Total.Width = 0.8675857!
            '
            'TextBoxGroup4Total
            '
            Me.TextBoxGroup4Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup4Total.DataField = "Group4Total"
            Me.TextBoxGroup4Total.Height = 0.2!
            Me.TextBoxGroup4Total.Left = 4.042502!
            Me.TextBoxGroup4Total.Name = "TextBoxGroup4Total"
            Me.TextBoxGroup4Total.OutputFormat = resources.GetString("TextBoxGroup4Total.OutputFormat")
            Me.TextBoxGroup4Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup4Total.Text = "Group 4 Total"
            Me.TextBoxGroup4Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup4Total.Visible = False
            Me.TextBoxGroup4Total.Width = 0.8675857!
            '
            'TextBoxGroup5Total
            '
            Me.TextBoxGroup5Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup5Total.DataField = "Group5Total"
            Me.TextBoxGroup5Total.Height = 0.2!
            Me.TextBoxGroup5Total.Left = 4.947002!
            Me.TextBoxGroup5Total.Name = "TextBoxGroup5Total"
            Me.TextBoxGroup5Total.OutputFormat = resources.GetString("TextBoxGroup5Total.OutputFormat")
            Me.TextBoxGroup5Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup5Total.Text = "Group 5 Total"
            Me.TextBoxGroup5Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup5Total.Visible = False
            Me.TextBoxGroup5Total.Width = 0.8675857!
            '
            'TextBoxGroup6Total
            '
            Me.TextBoxGroup6Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup6Total.DataField = "Group6Total"
            Me.TextBoxGroup6Total.Height = 0.2!
            Me.TextBoxGroup6Total.Left = 5.851502!
            Me.TextBoxGroup6Total.Name = "TextBoxGroup6Total"
            Me.TextBoxGroup6Total.OutputFormat = resources.GetString("TextBoxGroup6Total.OutputFormat")
            Me.TextBoxGroup6Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup6Total.Text = "Group 6 Total"
            Me.TextBoxGroup6Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup6Total.Visible = False
            Me.TextBoxGroup6Total.Width = 0.8675857!
            '
            'TextBoxGroup7Total
            '
            Me.TextBoxGroup7Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup7Total.DataField = "Group7Total"
            Me.TextBoxGroup7Total.Height = 0.2!
            Me.TextBoxGroup7Total.Left = 6.756002!
            Me.TextBoxGroup7Total.Name = "TextBoxGroup7Total"
            Me.TextBoxGroup7Total.OutputFormat = resources.GetString("TextBoxGroup7Total.OutputFormat")
            Me.TextBoxGroup7Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup7Total.Text = "Group 7 Total"
            Me.TextBoxGroup7Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup7Total.Visible = False
            Me.TextBoxGroup7Total.Width = 0.8675857!
            '
            'TextBoxGroup8Total
            '
            Me.TextBoxGroup8Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup8Total.DataField = "Group8Total"
            Me.TextBoxGroup8Total.Height = 0.2!
            Me.TextBoxGroup8Total.Left = 7.660503!
            Me.TextBoxGroup8Total.Name = "TextBoxGroup8Total"
            Me.TextBoxGroup8Total.OutputFormat = resources.GetString("TextBoxGroup8Total.OutputFormat")
            Me.TextBoxGroup8Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup8Total.Text = "Group 8 Total"
            Me.TextBoxGroup8Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup8Total.Visible = False
            Me.TextBoxGroup8Total.Width = 0.8675857!
            '
            'TextBoxGroup9Total
            '
            Me.TextBoxGroup9Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup9Total.DataField = "Group9Total"
            Me.TextBoxGroup9Total.Height = 0.2!
            Me.TextBoxGroup9Total.Left = 8.565002!
            Me.TextBoxGroup9Total.Name = "TextBoxGroup9Total"
            Me.TextBoxGroup9Total.OutputFormat = resources.GetString("TextBoxGroup9Total.OutputFormat")
            Me.TextBoxGroup9Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup9Total.Text = "Group 9 Total"
            Me.TextBoxGroup9Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup9Total.Visible = False
            Me.TextBoxGroup9Total.Width = 0.8675857!
            '
            'TextBoxGroup10Total
            '
            Me.TextBoxGroup10Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup10Total.DataField = "Group10Total"
            Me.TextBoxGroup10Total.Height = 0.2!
            Me.TextBoxGroup10Total.Left = 9.469501!
            Me.TextBoxGroup10Total.Name = "TextBoxGroup10Total"
            Me.TextBoxGroup10Total.OutputFormat = resources.GetString("TextBoxGroup10Total.OutputFormat")
            Me.TextBoxGroup10Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup10Total.Text = "Group 10 Total"
            Me.TextBoxGroup10Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup10Total.Visible = False
            Me.TextBoxGroup10Total.Width = 0.8675857!
            '
            'TextBoxGroup11Total
            '
            Me.TextBoxGroup11Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup11Total.DataField = "Group11Total"
            Me.TextBoxGroup11Total.Height = 0.2!
            Me.TextBoxGroup11Total.Left = 10.374!
            Me.TextBoxGroup11Total.Name = "TextBoxGroup11Total"
            Me.TextBoxGroup11Total.OutputFormat = resources.GetString("TextBoxGroup11Total.OutputFormat")
            Me.TextBoxGroup11Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup11Total.Text = "Group 11 Total"
            Me.TextBoxGroup11Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup11Total.Visible = False
            Me.TextBoxGroup11Total.Width = 0.8675857!
            '
            'TextBoxGroup12Total
            '
            Me.TextBoxGroup12Total.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup12Total.DataField = "Group12Total"
            Me.TextBoxGroup12Total.Height = 0.2!
            Me.TextBoxGroup12Total.Left = 11.2785!
            Me.TextBoxGroup12Total.Name = "TextBoxGroup12Total"
            Me.TextBoxGroup12Total.OutputFormat = resources.GetString("TextBoxGroup12Total.OutputFormat")
            Me.TextBoxGroup12Total.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; vertical-align: top"
            Me.TextBoxGroup12Total.Text = "Group 12 Total"
            Me.TextBoxGroup12Total.Top = CType(4.097819E-08, Single)
            Me.TextBoxGroup12Total.Visible = False
            Me.TextBoxGroup12Total.Width = 0.8675857!
            '
            'TextBoxMonthTotal
            '
            Me.TextBoxMonthTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxMonthTotal.DataField = "MonthTotal"
            Me.TextBoxMonthTotal.Height = 0.2!
            Me.TextBoxMonthTotal.Left = 12.219!
            Me.TextBoxMonthTotal.Name = "TextBoxMonthTotal"
            Me.TextBoxMonthTotal.OutputFormat = resources.GetString("TextBoxMonthTotal.OutputFormat")
            Me.TextBoxMonthTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: top"
            Me.TextBoxMonthTotal.Text = "Month Total"
            Me.TextBoxMonthTotal.Top = 0.017!
            Me.TextBoxMonthTotal.Width = 1.180585!
            '
            'LineSeparator
            '
            Me.LineSeparator.Height = 0.0!
            Me.LineSeparator.Left = 0.039!
            Me.LineSeparator.LineWeight = 1.0!
            Me.LineSeparator.Name = "LineSeparator"
            Me.LineSeparator.Top = 0.2!
            Me.LineSeparator.Visible = False
            Me.LineSeparator.Width = 13.361!
            Me.LineSeparator.X1 = 0.039!
            Me.LineSeparator.X2 = 13.4!
            Me.LineSeparator.Y1 = 0.2!
            Me.LineSeparator.Y2 = 0.2!
            '
            'GroupFooterReceiptNumber
            '
            Me.GroupFooterReceiptNumber.Height = 0.0!
            Me.GroupFooterReceiptNumber.Name = "GroupFooterReceiptNumber"
            Me.GroupFooterReceiptNumber.Visible = False
            '
            'ReportHeader1
            '
            Me.ReportHeader1.Height = 0.0!
            Me.ReportHeader1.Name = "ReportHeader1"
            Me.ReportHeader1.Visible = False
            '
            'ReportFooter1
            '
            Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBoxGroup1ReportTotal, Me.TextBoxGroup2ReportTotal, Me.TextBoxGroup3ReportTotal, Me.TextBoxGroup4ReportTotal, Me.TextBoxGroup5ReportTotal, Me.TextBoxGroup6ReportTotal, Me.TextBoxGroup7ReportTotal, Me.TextBoxGroup8ReportTotal, Me.TextBoxGroup9ReportTotal, Me.TextBoxGroup10ReportTotal, Me.TextBoxGroup11ReportTotal, Me.TextBoxGroup12ReportTotal, Me.TextBoxReportTotal, Me.Line2, Me.Label1})
            Me.ReportFooter1.Height = 0.3296666!
            Me.ReportFooter1.Name = "ReportFooter1"
            '
            'TextBoxGroup1ReportTotal
            '
            Me.TextBoxGroup1ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup1ReportTotal.Height = 0.2!
            Me.TextBoxGroup1ReportTotal.Left = 1.329!
            Me.TextBoxGroup1ReportTotal.Name = "TextBoxGroup1ReportTotal"
            Me.TextBoxGroup1ReportTotal.OutputFormat = resources.GetString("TextBoxGroup1ReportTotal.OutputFormat")
            Me.TextBoxGroup1ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup1ReportTotal.Text = "Group 1 Total"
            Me.TextBoxGroup1ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup1ReportTotal.Visible = False
            Me.TextBoxGroup1ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup2ReportTotal
            '
            Me.TextBoxGroup2ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup2ReportTotal.Height = 0.2!
            Me.TextBoxGroup2ReportTotal.Left = 2.233502!
            Me.TextBoxGroup2ReportTotal.Name = "TextBoxGroup2ReportTotal"
            Me.TextBoxGroup2ReportTotal.OutputFormat = resources.GetString("TextBoxGroup2ReportTotal.OutputFormat")
            Me.TextBoxGroup2ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup2ReportTotal.Text = "Group 2 Total"
            Me.TextBoxGroup2ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup2ReportTotal.Visible = False
            Me.TextBoxGroup2ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup3ReportTotal
            '
            Me.TextBoxGroup3ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup3ReportTotal.Height = 0.2!
            Me.TextBoxGroup3ReportTotal.Left = 3.138002!
            Me.TextBoxGroup3ReportTotal.Name = "TextBoxGroup3ReportTotal"
            Me.TextBoxGroup3ReportTotal.OutputFormat = resources.GetString("TextBoxGroup3ReportTotal.OutputFormat")
            Me.TextBoxGroup3ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup3ReportTotal.Text = "Group 3 Total"
            Me.TextBoxGroup3ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup3ReportTotal.Visible = False
            Me.TextBoxGroup3ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup4ReportTotal
            '
            Me.TextBoxGroup4ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup4ReportTotal.Height = 0.2!
            Me.TextBoxGroup4ReportTotal.Left = 4.042502!
            Me.TextBoxGroup4ReportTotal.Name = "TextBoxGroup4ReportTotal"
            Me.TextBoxGroup4ReportTotal.OutputFormat = resources.GetString("TextBoxGroup4ReportTotal.OutputFormat")
            Me.TextBoxGroup4ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup4ReportTotal.Text = "Group 4 Total"
            Me.TextBoxGroup4ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup4ReportTotal.Visible = False
            Me.TextBoxGroup4ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup5ReportTotal
            '
            Me.TextBoxGroup5ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup5ReportTotal.Height = 0.2!
            Me.TextBoxGroup5ReportTotal.Left = 4.947002!
            Me.TextBoxGroup5ReportTotal.Name = "TextBoxGroup5ReportTotal"
            Me.TextBoxGroup5ReportTotal.OutputFormat = resources.GetString("TextBoxGroup5ReportTotal.OutputFormat")
            Me.TextBoxGroup5ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup5ReportTotal.Text = "Group 5 Total"
            Me.TextBoxGroup5ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup5ReportTotal.Visible = False
            Me.TextBoxGroup5ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup6ReportTotal
            '
            Me.TextBoxGroup6ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup6ReportTotal.Height = 0.2!
            Me.TextBoxGroup6ReportTotal.Left = 5.851502!
            Me.TextBoxGroup6ReportTotal.Name = "TextBoxGroup6ReportTotal"
            Me.TextBoxGroup6ReportTotal.OutputFormat = resources.GetString("TextBoxGroup6ReportTotal.OutputFormat")
            Me.TextBoxGroup6ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup6ReportTotal.Text = "Group 6 Total"
            Me.TextBoxGroup6ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup6ReportTotal.Visible = False
            Me.TextBoxGroup6ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup7ReportTotal
            '
            Me.TextBoxGroup7ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup7ReportTotal.Height = 0.2!
            Me.TextBoxGroup7ReportTotal.Left = 6.756002!
            Me.TextBoxGroup7ReportTotal.Name = "TextBoxGroup7ReportTotal"
            Me.TextBoxGroup7ReportTotal.OutputFormat = resources.GetString("TextBoxGroup7ReportTotal.OutputFormat")
            Me.TextBoxGroup7ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup7ReportTotal.Text = "Group 7 Total"
            Me.TextBoxGroup7ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup7ReportTotal.Visible = False
            Me.TextBoxGroup7ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup8ReportTotal
            '
            Me.TextBoxGroup8ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup8ReportTotal.Height = 0.2!
            Me.TextBoxGroup8ReportTotal.Left = 7.660503!
            Me.TextBoxGroup8ReportTotal.Name = "TextBoxGroup8ReportTotal"
            Me.TextBoxGroup8ReportTotal.OutputFormat = resources.GetString("TextBoxGroup8ReportTotal.OutputFormat")
            Me.TextBoxGroup8ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup8ReportTotal.Text = "Group 8 Total"
            Me.TextBoxGroup8ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup8ReportTotal.Visible = False
            Me.TextBoxGroup8ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup9ReportTotal
            '
            Me.TextBoxGroup9ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup9ReportTotal.Height = 0.2!
            Me.TextBoxGroup9ReportTotal.Left = 8.565002!
            Me.TextBoxGroup9ReportTotal.Name = "TextBoxGroup9ReportTotal"
            Me.TextBoxGroup9ReportTotal.OutputFormat = resources.GetString("TextBoxGroup9ReportTotal.OutputFormat")
            Me.TextBoxGroup9ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup9ReportTotal.Text = "Group 9 Total"
            Me.TextBoxGroup9ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup9ReportTotal.Visible = False
            Me.TextBoxGroup9ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup10ReportTotal
            '
            Me.TextBoxGroup10ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup10ReportTotal.Height = 0.2!
            Me.TextBoxGroup10ReportTotal.Left = 9.469501!
            Me.TextBoxGroup10ReportTotal.Name = "TextBoxGroup10ReportTotal"
            Me.TextBoxGroup10ReportTotal.OutputFormat = resources.GetString("TextBoxGroup10ReportTotal.OutputFormat")
            Me.TextBoxGroup10ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup10ReportTotal.Text = "Group 10 Total"
            Me.TextBoxGroup10ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup10ReportTotal.Visible = False
            Me.TextBoxGroup10ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup11ReportTotal
            '
            Me.TextBoxGroup11ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup11ReportTotal.Height = 0.2!
            Me.TextBoxGroup11ReportTotal.Left = 10.374!
            Me.TextBoxGroup11ReportTotal.Name = "TextBoxGroup11ReportTotal"
            Me.TextBoxGroup11ReportTotal.OutputFormat = resources.GetString("TextBoxGroup11ReportTotal.OutputFormat")
            Me.TextBoxGroup11ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup11ReportTotal.Text = "Group 11 Total"
            Me.TextBoxGroup11ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup11ReportTotal.Visible = False
            Me.TextBoxGroup11ReportTotal.Width = 0.8675857!
            '
            'TextBoxGroup12ReportTotal
            '
            Me.TextBoxGroup12ReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxGroup12ReportTotal.Height = 0.2!
            Me.TextBoxGroup12ReportTotal.Left = 11.2785!
            Me.TextBoxGroup12ReportTotal.Name = "TextBoxGroup12ReportTotal"
            Me.TextBoxGroup12ReportTotal.OutputFormat = resources.GetString("TextBoxGroup12ReportTotal.OutputFormat")
            Me.TextBoxGroup12ReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ve" & _
                "rtical-align: top"
            Me.TextBoxGroup12ReportTotal.Text = "Group 12 Total"
            Me.TextBoxGroup12ReportTotal.Top = 0.05000004!
            Me.TextBoxGroup12ReportTotal.Visible = False
            Me.TextBoxGroup12ReportTotal.Width = 0.8675857!
            '
            'TextBoxReportTotal
            '
            Me.TextBoxReportTotal.CurrencyCulture = New System.Globalization.CultureInfo("en-US")
            Me.TextBoxReportTotal.Height = 0.2!
            Me.TextBoxReportTotal.Left = 12.219!
            Me.TextBoxReportTotal.Name = "TextBoxReportTotal"
            Me.TextBoxReportTotal.OutputFormat = resources.GetString("TextBoxReportTotal.OutputFormat")
            Me.TextBoxReportTotal.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 1, 0)
            Me.TextBoxReportTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ver" & _
                "tical-align: top; ddo-font-vertical: none"
            Me.TextBoxReportTotal.Text = "Total"
            Me.TextBoxReportTotal.Top = 0.067!
            Me.TextBoxReportTotal.Width = 1.180585!
            '
            'Line2
            '
            Me.Line2.Height = 0R
            Me.Line2.Left = 0.039!
            Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
            Me.Line2.LineWeight = 3.0!
            Me.Line2.Name = "Line2"
            Me.Line2.Top = 0.0!
            Me.Line2.Width = 13.361!
            Me.Line2.X1 = 0.039!
            Me.Line2.X2 = 13.4!
            Me.Line2.Y1 = 0.0!
            Me.Line2.Y2 = 0.0!
            '
            'Label1
            '
            Me.Label1.Height = 0.25!
            Me.Label1.HyperLink = Nothing
            Me.Label1.Left = 0.03799999!
            Me.Label1.Name = "Label1"
            Me.Label1.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: left; dd" & _
                "o-char-set: 0"
            Me.Label1.Text = "Totals:"
            Me.Label1.Top = 0.067!
            Me.Label1.Width = 1.094!
            '
            'RevenueSummaryByMonthReport
            '
            Me.MasterReport = False
            Me.PageSettings.DefaultPaperSize = False
            Me.PageSettings.Margins.Bottom = 0.5!
            Me.PageSettings.Margins.Left = 0.25!
            Me.PageSettings.Margins.Right = 0.25!
            Me.PageSettings.Margins.Top = 0.5!
            Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
            Me.PageSettings.PaperHeight = 14.0!
            Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Legal
            Me.PageSettings.PaperWidth = 8.5!
            Me.PrintWidth = 13.5!
            Me.Sections.Add(Me.ReportHeader1)
            Me.Sections.Add(Me.PageHeader)
            Me.Sections.Add(Me.GroupHeaderReceiptYearAndMonth)
            Me.Sections.Add(Me.Detail)
            Me.Sections.Add(Me.GroupFooterReceiptNumber)
            Me.Sections.Add(Me.PageFooter)
            Me.Sections.Add(Me.ReportFooter1)
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                        "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                        "lic", "Heading2", "Normal"))
            Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
            CType(Me.LabelGroup1Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup2Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup3Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup4Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup5Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup6Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup7Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup8Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup9Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup10Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup11Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelGroup12Name, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelCountyName, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.LabelDate, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxCriteria, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxPageCount, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxPage, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxPageOf, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxReceiptYearAndMonth, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup1Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup2Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup3Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup4Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup5Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup6Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup7Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup8Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup9Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup10Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup11Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup12Total, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxMonthTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup1ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup2ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup3ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup4ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup5ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup6ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup7ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup8ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup9ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup10ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup11ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxGroup12ReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.TextBoxReportTotal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

        End Sub
        Private WithEvents GroupHeaderReceiptYearAndMonth As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Private WithEvents GroupFooterReceiptNumber As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        Private WithEvents TextBoxReceiptYearAndMonth As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents LabelGroup1Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup2Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup3Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup4Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup5Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup6Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup7Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup8Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup9Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup10Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup11Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelGroup12Name As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents TextBoxGroup1Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup2Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup3Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup4Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup5Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup6Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup7Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup8Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup9Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup10Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup11Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup12Total As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxMonthTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents ReportHeader1 As GrapeCity.ActiveReports.SectionReportModel.ReportHeader
        Private WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
        Private WithEvents LineSeparator As GrapeCity.ActiveReports.SectionReportModel.Line
        Private WithEvents LabelCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents LabelDate As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents TextBoxCriteria As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
        Private WithEvents TextBoxPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
        Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
        Private WithEvents TextBoxGroup1ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup2ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup3ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup4ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup5ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup6ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup7ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup8ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup9ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup10ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup11ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxGroup12ReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents TextBoxReportTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
        Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
        Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
        Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    End Class
End Namespace
