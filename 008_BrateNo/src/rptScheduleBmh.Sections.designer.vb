Namespace BrateNo
Partial Public Class rptScheduleBmh

    Inherits GrapeCity.ActiveReports.SectionReport

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptScheduleBmh))
        Me.Label142.Top = 9.325!
        Me.Label142.Width = 0.875!
        Me.Label143.Height = 0.1875!
        Me.Label143.HyperLink = Nothing
        Me.Label143.Left = 3.375!
        Me.Label143.Name = "Label143"
        Me.Label143.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label143.Text = "(3) Local"
        Me.Label143.Top = 9.625!
        Me.Label143.Width = 0.5!
        Me.Label144.Height = 0.1875!
        Me.Label144.HyperLink = Nothing
        Me.Label144.Left = 2.75!
        Me.Label144.Name = "Label144"
        Me.Label144.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label144.Text = "(2) County"
        Me.Label144.Top = 9.625!
        Me.Label144.Width = 0.5625!
        Me.Label145.Height = 0.1875!
        Me.Label145.HyperLink = Nothing
        Me.Label145.Left = 2.25!
        Me.Label145.Name = "Label145"
        Me.Label145.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label145.Text = "(3) Change"
        Me.Label145.Top = 9.8125!
        Me.Label145.Width = 0.625!
        Me.Label146.Height = 0.1875!
        Me.Label146.HyperLink = Nothing
        Me.Label146.Left = 1.75!
        Me.Label146.Name = "Label146"
        Me.Label146.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label146.Text = "(2) Add"
        Me.Label146.Top = 9.8125!
        Me.Label146.Width = 0.4375!
        Me.Label147.Height = 0.1875!
        Me.Label147.HyperLink = Nothing
        Me.Label147.Left = 2.375!
        Me.Label147.Name = "Label147"
        Me.Label147.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label147.Text = "(1) Correspondence"
        Me.Label147.Top = 9.192!
        Me.Label147.Width = 0.9375!
        Me.Label148.Height = 0.1875!
        Me.Label148.HyperLink = Nothing
        Me.Label148.Left = 3.375!
        Me.Label148.Name = "Label148"
        Me.Label148.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label148.Text = "(4) __________"
        Me.Label148.Top = 9.325!
        Me.Label148.Width = 0.8125!
        Me.Label149.Height = 0.1875!
        Me.Label149.HyperLink = Nothing
        Me.Label149.Left = 1.5!
        Me.Label149.Name = "Label149"
        Me.Label149.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label149.Text = "(2) No. Remove from study."
        Me.Label149.Top = 9.11!
        Me.Label149.Width = 2.4375!
        Me.Label150.Height = 0.1875!
        Me.Label150.HyperLink = Nothing
        Me.Label150.Left = 1.125!
        Me.Label150.Name = "Label150"
        Me.Label150.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label150.Text = "(1) Yes"
        Me.Label150.Top = 9.11!
        Me.Label150.Width = 0.375!
        Me.Label151.Height = 0.1875!
        Me.Label151.HyperLink = Nothing
        Me.Label151.Left = 6!
        Me.Label151.Name = "Label151"
        Me.Label151.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label151.Text = "(1) Yes"
        Me.Label151.Top = 3!
        Me.Label151.Width = 0.375!
        Me.Label152.Height = 0.1875!
        Me.Label152.HyperLink = Nothing
        Me.Label152.Left = 2.25!
        Me.Label152.Name = "Label152"
        Me.Label152.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label152.Text = "(2) Townships"
        Me.Label152.Top = 8.0625!
        Me.Label152.Width = 0.8125!
        Me.Label153.Height = 0.1875!
        Me.Label153.HyperLink = Nothing
        Me.Label153.Left = 1.75!
        Me.Label153.Name = "Label153"
        Me.Label153.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label153.Text = "(1) Cities"
        Me.Label153.Top = 8.0625!
        Me.Label153.Width = 0.5!
        Me.Label154.Height = 0.1875!
        Me.Label154.HyperLink = Nothing
        Me.Label154.Left = 6.4375!
        Me.Label154.Name = "Label154"
        Me.Label154.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label154.Text = "(2) No"
        Me.Label154.Top = 3!
        Me.Label154.Width = 0.375!
        Me.Label155.Height = 0.1875!
        Me.Label155.HyperLink = Nothing
        Me.Label155.Left = 1.125!
        Me.Label155.Name = "Label155"
        Me.Label155.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label155.Text = "(If unplatted and less than 1 acre - enter 1 acre)"
        Me.Label155.Top = 8.4375!
        Me.Label155.Width = 2.3125!
        Me.Label156.Height = 0.1875!
        Me.Label156.HyperLink = Nothing
        Me.Label156.Left = 1.625!
        Me.Label156.Name = "Label156"
        Me.Label156.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label156.Text = "(Drop the fractional acre)"
        Me.Label156.Top = 8.3125!
        Me.Label156.Width = 1.25!
        Me.Label157.Height = 0.25!
        Me.Label157.HyperLink = Nothing
        Me.Label157.Left = 7.1875!
        Me.Label157.Name = "Label157"
        Me.Label157.Style = "font-family: Times New Roman; font-size: 6pt; font-weight: bold; text-align: cen" & _
    "ter; ddo-char-set: 0"
        Me.Label157.Text = "24772(07/09)"
        Me.Label157.Top = 10.0625!
        Me.Label157.Width = 0.3125!
        Me.txtLegal1.CanGrow = False
        Me.txtLegal1.Height = 0.156!
        Me.txtLegal1.Left = 0.7079999!
        Me.txtLegal1.Name = "txtLegal1"
        Me.txtLegal1.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space:" & _
    " nowrap; ddo-char-set: 0"
        Me.txtLegal1.Text = Nothing
        Me.txtLegal1.Top = 0.437!
        Me.txtLegal1.Visible = False
        Me.txtLegal1.Width = 0.5415001!
        Me.txtLegal2.CanGrow = False
        Me.txtLegal2.Height = 0.156!
        Me.txtLegal2.Left = 0.7079999!
        Me.txtLegal2.Name = "txtLegal2"
        Me.txtLegal2.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space:" & _
    " nowrap; ddo-char-set: 0"
        Me.txtLegal2.Text = Nothing
        Me.txtLegal2.Top = 0.562!
        Me.txtLegal2.Visible = False
        Me.txtLegal2.Width = 0.5415001!
        Me.txtLegal3.CanGrow = False
        Me.txtLegal3.Height = 0.156!
        Me.txtLegal3.Left = 0.7079999!
        Me.txtLegal3.Name = "txtLegal3"
        Me.txtLegal3.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space:" & _
    " nowrap; ddo-char-set: 0"
        Me.txtLegal3.Text = Nothing
        Me.txtLegal3.Top = 0.687!
        Me.txtLegal3.Visible = False
        Me.txtLegal3.Width = 0.5415001!
        Me.lblAttached.Height = 0.125!
        Me.lblAttached.HyperLink = Nothing
        Me.lblAttached.Left = 5.75!
        Me.lblAttached.Name = "lblAttached"
        Me.lblAttached.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set" & _
    ": 0"
        Me.lblAttached.Text = "* * * SEE ATTACHED * * *"
        Me.lblAttached.Top = 0.687!
        Me.lblAttached.Visible = False
        Me.lblAttached.Width = 1.5!
        Me.txtDocID.DataField = "DocID"
        Me.txtDocID.Height = 0.125!
        Me.txtDocID.Left = 2.625!
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Text = "TextBox1"
        Me.txtDocID.Top = 2!
        Me.txtDocID.Visible = False
        Me.txtDocID.Width = 0.25!
        Me.txtLegal4.CanGrow = False
        Me.txtLegal4.Height = 0.125!
        Me.txtLegal4.Left = 4.188!
        Me.txtLegal4.Name = "txtLegal4"
        Me.txtLegal4.Style = "font-family: Courier New; font-size: 8.25pt; font-weight: bold; text-align: cent" & _
    "er; white-space: nowrap; ddo-char-set: 0"
        Me.txtLegal4.Text = Nothing
        Me.txtLegal4.Top = 1.437!
        Me.txtLegal4.Width = 3.312!
        Me.txtCounty.CanGrow = False
        Me.txtCounty.Height = 0.1875!
        Me.txtCounty.Left = 0.875!
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align:" & _
    " bottom; white-space: nowrap; ddo-char-set: 0"
        Me.txtCounty.Text = Nothing
        Me.txtCounty.Top = 1.1875!
        Me.txtCounty.Width = 2.25!
        Me.Line1.Height = 0!
        Me.Line1.Left = 0.875!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 1.375!
        Me.Line1.Width = 1.6875!
        Me.Line1.X1 = 0.875!
        Me.Line1.X2 = 2.5625!
        Me.Line1.Y1 = 1.375!
        Me.Line1.Y2 = 1.375!
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.25!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align:" & _
    " bottom; ddo-char-set: 0"
        Me.Label5.Text = "County of"
        Me.Label5.Top = 1.1875!
        Me.Label5.Width = 0.5625!
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.1875!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align:" & _
    " bottom; ddo-char-set: 0"
        Me.Label6.Text = "For the month of"
        Me.Label6.Top = 1.1875!
        Me.Label6.Width = 1.0!
        Me.Line2.Height = 0!
        Me.Line2.Left = 4.1875!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 1.375!
        Me.Line2.Width = 1.1875!
        Me.Line2.X1 = 4.1875!
        Me.Line2.X2 = 5.375!
        Me.Line2.Y1 = 1.375!
        Me.Line2.Y2 = 1.375!
        Me.txtMonth.DataField = "recorddatetime"
        Me.txtMonth.Height = 0.1875!
        Me.txtMonth.Left = 4.25!
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.OutputFormat = resources.GetString("txtMonth.OutputFormat")
        Me.txtMonth.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: rig" & _
    "ht; vertical-align: bottom; ddo-char-set: 0"
        Me.txtMonth.Text = Nothing
        Me.txtMonth.Top = 1.1875!
        Me.txtMonth.Width = 1.125!
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 5.4375!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align:" & _
    " bottom; ddo-char-set: 0"
        Me.Label7.Text = ",  20"
        Me.Label7.Top = 1.1875!
        Me.Label7.Width = 0.3125!
        Me.Line3.Height = 0!
        Me.Line3.Left = 5.6875!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 1.375!
        Me.Line3.Width = 0.3125!
        Me.Line3.X1 = 5.6875!
        Me.Line3.X2 = 6.0!
        Me.Line3.Y1 = 1.375!
        Me.Line3.Y2 = 1.375!
        Me.txtYear.DataField = "recorddatetime"
        Me.txtYear.Height = 0.1875!
        Me.txtYear.Left = 5.75!
        Me.txtYear.Name = "txtYear"
        Me.txtYear.OutputFormat = resources.GetString("txtYear.OutputFormat")
        Me.txtYear.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align:" & _
    " bottom; ddo-char-set: 0"
        Me.txtYear.Text = Nothing
        Me.txtYear.Top = 1.1875!
        Me.txtYear.Width = 0.25!
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 6.0625!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align:" & _
    " bottom; ddo-char-set: 0"
        Me.Label8.Text = "Sheet No."
        Me.Label8.Top = 1.1875!
        Me.Label8.Width = 0.5625!
        Me.Line4.Height = 0!
        Me.Line4.Left = 6.6875!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 1.375!
        Me.Line4.Width = 0.625!
        Me.Line4.X1 = 6.6875!
        Me.Line4.X2 = 7.3125!
        Me.Line4.Y1 = 1.375!
        Me.Line4.Y2 = 1.375!
        Me.txtSheet.DataField = "SheetNumber"
        Me.txtSheet.Height = 0.1875!
        Me.txtSheet.Left = 6.6875!
        Me.txtSheet.Name = "txtSheet"
        Me.txtSheet.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cent" & _
    "er; vertical-align: bottom; ddo-char-set: 0"
        Me.txtSheet.Text = Nothing
        Me.txtSheet.Top = 1.1875!
        Me.txtSheet.Width = 0.625!
        Me.Shape19.Height = 0.17!
        Me.Shape19.Left = 3.875!
        Me.Shape19.Name = "Shape19"
        Me.Shape19.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!)
        Me.Shape19.Top = 6.375!
        Me.Shape19.Visible = False
        Me.Shape19.Width = 0.3!
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.6875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label3.Text = "Report Of The County Recorder - Schedule Bmh"
        Me.Label3.Top = 0.75!
        Me.Label3.Width = 3.9375!
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.6875!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label2.Text = "State Board of Equalization"
        Me.Label2.Top = 0.5625!
        Me.Label2.Width = 3.9375!
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.6875!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 11.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label1.Text = "North Dakota Office of State Tax Commissioner"
        Me.Label1.Top = 0.375!
        Me.Label1.Width = 3.9375!
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9.75pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label4.Text = "Manufactured Home Full Consideration Reported on Face of Affidavit of Affixation" & _
    ""
        Me.Label4.Top = 0.9375!
        Me.Label4.Width = 7.4375!
        Me.Label158.Height = 0.1875!
        Me.Label158.HyperLink = Nothing
        Me.Label158.Left = 0.125!
        Me.Label158.Name = "Label158"
        Me.Label158.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label158.Text = "Grantor:"
        Me.Label158.Top = 0!
        Me.Label158.Width = 0.5625!
        Me.Label159.Height = 0.1875!
        Me.Label159.HyperLink = Nothing
        Me.Label159.Left = 0.125!
        Me.Label159.Name = "Label159"
        Me.Label159.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label159.Text = "Grantee:"
        Me.Label159.Top = 0.1875!
        Me.Label159.Width = 0.5625!
        Me.txtGrantor.DataField = "Grantor"
        Me.txtGrantor.Height = 0.1875!
        Me.txtGrantor.Left = 0.625!
        Me.txtGrantor.Name = "txtGrantor"
        Me.txtGrantor.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.txtGrantor.Text = "TextBox1"
        Me.txtGrantor.Top = 0!
        Me.txtGrantor.Width = 4.8125!
        Me.txtGrantee.DataField = "Grantee"
        Me.txtGrantee.Height = 0.1875!
        Me.txtGrantee.Left = 0.625!
        Me.txtGrantee.Name = "txtGrantee"
        Me.txtGrantee.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.txtGrantee.Text = "TextBox1"
        Me.txtGrantee.Top = 0.1875!
        Me.txtGrantee.Width = 4.8125!
        Me.txtJurisCode.Height = 0.1875!
        Me.txtJurisCode.Left = 6.75!
        Me.txtJurisCode.Name = "txtJurisCode"
        Me.txtJurisCode.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.txtJurisCode.Text = Nothing
        Me.txtJurisCode.Top = 0!
        Me.txtJurisCode.Width = 0.6875!
        Me.txtAssessorNumber.Height = 0.1875!
        Me.txtAssessorNumber.Left = 5.125!
        Me.txtAssessorNumber.Name = "txtAssessorNumber"
        Me.txtAssessorNumber.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cen" & _
    "ter; ddo-char-set: 0"
        Me.txtAssessorNumber.Text = Nothing
        Me.txtAssessorNumber.Top = 2.375!
        Me.txtAssessorNumber.Width = 1.625!
        Me.txtAssessorList.Height = 0.1875!
        Me.txtAssessorList.Left = 4.3125!
        Me.txtAssessorList.Name = "txtAssessorList"
        Me.txtAssessorList.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cen" & _
    "ter; ddo-char-set: 0"
        Me.txtAssessorList.Text = Nothing
        Me.txtAssessorList.Top = 3.375!
        Me.txtAssessorList.Width = 3.125!
        Me.txtMoreAssessor.Height = 0.1875!
        Me.txtMoreAssessor.Left = 4.3125!
        Me.txtMoreAssessor.Name = "txtMoreAssessor"
        Me.txtMoreAssessor.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set" & _
    ": 0"
        Me.txtMoreAssessor.Text = Nothing
        Me.txtMoreAssessor.Top = 3.5625!
        Me.txtMoreAssessor.Width = 3.125!
        Me.txtAddAssessor.Height = 0.1875!
        Me.txtAddAssessor.Left = 5.125!
        Me.txtAddAssessor.Name = "txtAddAssessor"
        Me.txtAddAssessor.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set" & _
    ": 0"
        Me.txtAddAssessor.Text = Nothing
        Me.txtAddAssessor.Top = 3.1875!
        Me.txtAddAssessor.Width = 2.3125!
        Me.Label160.Height = 0.1875!
        Me.Label160.HyperLink = Nothing
        Me.Label160.Left = 6!
        Me.Label160.Name = "Label160"
        Me.Label160.Style = "font-family: Times New Roman; font-size: 9pt; ddo-char-set: 0"
        Me.Label160.Text = "Make"
        Me.Label160.Top = 9.6875!
        Me.Label160.Width = 1.4375!
        Me.Line52.Height = 0!
        Me.Line52.Left = 5.125!
        Me.Line52.LineWeight = 1.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 9.875!
        Me.Line52.Width = 0.8125!
        Me.Line52.X1 = 5.125!
        Me.Line52.X2 = 5.9375!
        Me.Line52.Y1 = 9.875!
        Me.Line52.Y2 = 9.875!
        Me.Label161.Height = 0.188!
        Me.Label161.HyperLink = Nothing
        Me.Label161.Left = 4.875!
        Me.Label161.Name = "Label161"
        Me.Label161.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align:" & _
    " bottom; ddo-char-set: 0"
        Me.Label161.Text = "42."
        Me.Label161.Top = 9.6875!
        Me.Label161.Width = 0.25!
        Me.txtLegalAll.CanGrow = False
        Me.txtLegalAll.Height = 0.657!
        Me.txtLegalAll.Left = 3.187!
        Me.txtLegalAll.Name = "txtLegalAll"
        Me.txtLegalAll.Style = "font-family: Courier New; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.txtLegalAll.Text = Nothing
        Me.txtLegalAll.Top = 1.562!
        Me.txtLegalAll.Width = 4.250001!
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.25!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.25!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperKind = Drawing.Printing.PaperKind.Custom
        Me.PageSettings.PaperName = "Custom paper"
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-si" & _
                    "ze: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label83, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label94, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label95, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label96, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label97, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label98, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label99, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label101, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label102, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label103, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label104, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label105, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label106, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label107, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label108, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label109, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label110, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label111, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label112, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label113, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label114, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label115, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label116, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label117, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label118, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label120, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label121, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label123, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label125, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label131, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label132, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label133, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label134, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label135, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label136, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label137, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label138, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label139, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label140, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label149, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label153, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label155, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label156, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label157, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAttached, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCounty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJurisCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMoreAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label160, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label161, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegalAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
End Namespace
