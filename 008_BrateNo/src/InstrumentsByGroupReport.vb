Imports System.IO
Imports System.Drawing.Imaging
Imports GrapeCity.ActiveReports
Imports Atalasoft.dotImage.Pdf
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Document
Namespace BrateNo
Partial Public Class InstrumentsByGroupReport : Inherits SectionReport

#Region " ActiveReports Designer generated code "

    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader = Nothing

    ''' <summary>
    ''' The outer group breaks on GroupName. It repeats at the top of each page that continues a
    ''' group, and it spans the full width rather than the detail columns.
    ''' </summary>
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader = Nothing

    ''' <summary>
    ''' The inner group breaks on DeptName within each group. It prints only the "Instruments"
    ''' heading and its rule, so the department name never appears, yet the heading repeats for
    ''' every department.
    ''' </summary>
    Private WithEvents GroupHeader2 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader = Nothing

    ''' <summary>
    ''' Detail prints in two columns of about 3.72 inches each at this print width; the instrument
    ''' box ends at 0.5 + 3.1875 = 3.6875 inches, so it fits one column.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail = Nothing

    ''' <summary>
    ''' This footer has zero height, like GroupFooter1, so closing a group adds no space.
    ''' </summary>
    Private WithEvents GroupFooter2 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter = Nothing

    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter = Nothing

    ''' <summary>
    ''' The page footer holds the logo and the visible "Page X of Y" text.
    ''' </summary>
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter = Nothing

    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' It is filled from the county_name option when the report starts, replacing the "County Name"
    ''' placeholder.
    ''' </summary>
    Private lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label

    Private lblDate As GrapeCity.ActiveReports.SectionReportModel.Label

    Private lblTime As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' A gray rule of weight 4 runs the full 7.375-inch width under the header.
    ''' </summary>
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line

    Private TextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox

    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label

    Private Line1 As GrapeCity.ActiveReports.SectionReportModel.Line

    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label

    Private Line2 As GrapeCity.ActiveReports.SectionReportModel.Line

    Private TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' The logo is read from the form's resources and zoomed to fit a box of 2 by 0.4375 inches.
    ''' </summary>
    Private Picture As GrapeCity.ActiveReports.SectionReportModel.Picture

    ''' <summary>
    ''' txtPage keeps a running page count and so gives the current page; txtPageCount has no
    ''' running summary and gives the total.
    ''' </summary>
    Private txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
   

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstrumentsByGroupReport))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblTime = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.TextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.GroupHeader2 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupFooter2 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnCount = 2
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox4})
        Me.Detail.Height = 0.1763889!
        Me.Detail.Name = "Detail"
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "InstrumentName"
        Me.TextBox4.Height = 0.172!
        Me.TextBox4.Left = 0.5!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox4.Text = "TextBox4"
        Me.TextBox4.Top = 0.0!
        Me.TextBox4.Width = 3.1875!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.lblCountyName, Me.lblDate, Me.lblTime, Me.Line})
        Me.PageHeader.Height = 0.4784722!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label2
        '
        Me.Label2.Height = 0.25!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold"
        Me.Label2.Text = "Instruments By Group Listing"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 2.75!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 0.0!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.1875!
        Me.lblCountyName.Width = 2.75!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.8125!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.0!
        Me.lblDate.Width = 2.5625!
        '
        'lblTime
        '
        Me.lblTime.Height = 0.2!
        Me.lblTime.HyperLink = Nothing
        Me.lblTime.Left = 4.8125!
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right"
        Me.lblTime.Text = ""
        Me.lblTime.Top = 0.1875!
        Me.lblTime.Width = 2.5625!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.4375!
        Me.Line.Width = 7.375!
        Me.Line.X1 = 0.0!
        Me.Line.X2 = 7.375!
        Me.Line.Y1 = 0.4375!
        Me.Line.Y2 = 0.4375!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter.Height = 0.4375!
        Me.PageFooter.Name = "PageFooter"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.125!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt"
        Me.txtPage.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtPage.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.5625!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 5.6875!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.ColumnLayout = False
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox, Me.Label, Me.Line1})
        Me.GroupHeader1.DataField = "GroupName"
        Me.GroupHeader1.Height = 0.5194445!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
        '
        'TextBox
        '
        Me.TextBox.DataField = "GroupName"
        Me.TextBox.Height = 0.1875!
        Me.TextBox.Left = 0.0!
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0.25!
        Me.TextBox.Width = 2.4375!
        '
        'Label
        '
        Me.Label.Height = 0.25!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 11.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Group"
        Me.Label.Top = 0.0!
        Me.Label.Width = 1.375!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.5!
        Me.Line1.Width = 7.375!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.375!
        Me.Line1.Y1 = 0.5!
        Me.Line1.Y2 = 0.5!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'GroupHeader2
        '
        Me.GroupHeader2.ColumnLayout = False
        Me.GroupHeader2.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label7, Me.Line2})
        Me.GroupHeader2.DataField = "DeptName"
        Me.GroupHeader2.Height = 0.2604167!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.5!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label7.Text = "Instruments"
        Me.Label7.Top = 0.05199999!
        Me.Label7.Width = 2.0625!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.5!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.2395!
        Me.Line2.Width = 6.875!
        Me.Line2.X1 = 0.5!
        Me.Line2.X2 = 7.375!
        Me.Line2.Y1 = 0.2395!
        Me.Line2.Y2 = 0.2395!
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Height = 0.0!
        Me.GroupFooter2.Name = "GroupFooter2"
        '
        'InstrumentsByGroupReport
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.447917!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.GroupHeader2)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font" & _
                    "-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

    ''' <summary>
    ''' Set only through the two-argument constructor; the designer constructor leaves both False.
    ''' </summary>
    Private ReadOnly _IncludeInactive As Boolean
    ''' <summary>
    ''' When true, the query keeps only instruments with eRecord = 1.
    ''' </summary>
    Private ReadOnly _ERecordedOnly As Boolean

    Public Sub New()

        ' This call is required by the ActiveReports Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Me.New must run first so that the designer layout exists before the flags are stored.
    ''' </summary>
    Public Sub New(ByVal includeInactive As Boolean, ByVal eRecordedOnly As Boolean)
        Me.New()
        _IncludeInactive = includeInactive
        _ERecordedOnly = eRecordedOnly
    End Sub

    ''' <summary>
    ''' Half-inch margins leave 8.5 - 1 = 7.5 inches of width, which the 7.447917-inch print width
    ''' fits inside.
    ''' </summary>
    Private Sub _SetMargins()
        ' Values are in inches, the same unit as every control position in the layout.
        With PageSettings.Margins
            .Top = CType(0.5, Single)
            .Bottom = CType(0.5, Single)
            .Left = CType(0.5, Single)
            .Right = CType(0.5, Single)
        End With
    End Sub

    Private Sub _UpdateLabels()
        lblCountyName.Text = AppOptions.GetOption("county_name")

        ' Named formats make the date and time text follow the current culture.
        lblDate.Text = Format(Now, "Long Date")

        lblTime.Text = Format(Now, "Short Time")
    End Sub

    Private Sub PageFooter_BeforePrint(sender As Object, e As System.EventArgs) Handles PageFooter.BeforePrint
        ' txtPage (running page count) and txtPageCount (total) stay hidden; their values are
        ' copied here into the visible text, giving e.g. "Page 3 of 7".
        txtPageOf.Text = String.Format("Page {0} of {1}", txtPage.Text, txtPageCount.Text)
    End Sub

   
    ''' <summary>The instruments of each group by department, sorted for the two group breaks.</summary>
    Private Function _GetData() As DataTable
        ' The two ? placeholders are filled in the order the flags are passed. With both flags 0,
        ' the first test needs Active = 1 and the second always passes, so the report lists active
        ' instruments whether or not they are e-recorded. The inner joins drop any instrument with
        ' no group or no department, and they list an instrument once for each department it
        ' belongs to.
        Return rptTableInstrument.GetInstrumentData("SELECT InstrumentGroups.Name AS GroupName, Departments.DeptName, Instruments.Name AS InstrumentName" &
                                                    " FROM InstrumentGroups INNER JOIN InstrumentGroupInstruments ON InstrumentGroups.ID = InstrumentGroupInstruments.InstrumentGroupID" &
                                                    " INNER JOIN Instruments ON InstrumentGroupInstruments.InstrumentID = Instruments.InstrumentID" &
                                                    " INNER JOIN DeptInstruments ON Instruments.InstrumentID = DeptInstruments.InstrumentID" &
                                                    " INNER JOIN Departments ON DeptInstruments.DeptID = Departments.DeptID" &
                                                    " WHERE (? = 1 OR Instruments.Active = 1) AND (? = 0 OR Instruments.eRecord = 1)" &
                                                    " ORDER BY InstrumentGroups.Name, Departments.DeptName, Instruments.Name", _IncludeInactive, _ERecordedOnly)
    End Function

    ''' <summary>
    ''' ReportStart fires before any row is read, so the data source, labels and margins are all set
    ''' here.
    ''' </summary>
    Private Sub InstrumentsByGroupReport_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
        ' The group headers break whenever GroupName or DeptName changes, so rows must arrive
        ' sorted by group, then department, or a group prints more than once.
        DataSource = _GetData()
        ' The labels are filled once per run, so every page header shows the same date and time.
        _UpdateLabels()
        _SetMargins()
    End Sub
End Class
End Namespace
