Namespace BrateNo
Partial Public Class rptScheduleBx
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.Label131.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label131.Text = "(3) Confidential"
        Me.Label131.Top = 3.988!
        Me.Label131.Width = 0.8125!
        Me.Label132.Height = 0.1875!
        Me.Label132.HyperLink = Nothing
        Me.Label132.Left = 1.5!
        Me.Label132.Name = "Label132"
        Me.Label132.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label132.Text = "(1) Warranty"
        Me.Label132.Top = 3.988!
        Me.Label132.Width = 0.6875!
        Me.Label133.Height = 0.1875!
        Me.Label133.HyperLink = Nothing
        Me.Label133.Left = 3.375!
        Me.Label133.Name = "Label133"
        Me.Label133.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label133.Text = "(1) Yes"
        Me.Label133.Top = 6.938!
        Me.Label133.Width = 0.375!
        Me.Label134.Height = 0.1875!
        Me.Label134.HyperLink = Nothing
        Me.Label134.Left = 2.875!
        Me.Label134.Name = "Label134"
        Me.Label134.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label134.Text = "(0) No"
        Me.Label134.Top = 6.938!
        Me.Label134.Width = 0.375!
        Me.Label72.Height = 0.1875!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 2.438!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label72.Text = "(1) Agricultural"
        Me.Label72.Top = 7.7!
        Me.Label72.Width = 0.8125!
        Me.Label84.Height = 0.1875!
        Me.Label84.HyperLink = Nothing
        Me.Label84.Left = 3.188!
        Me.Label84.Name = "Label84"
        Me.Label84.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label84.Text = "(2) Commercial"
        Me.Label84.Top = 7.7!
        Me.Label84.Width = 0.8125!
        Me.Label135.Height = 0.1875!
        Me.Label135.HyperLink = Nothing
        Me.Label135.Left = 4.0!
        Me.Label135.Name = "Label135"
        Me.Label135.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label135.Text = "(3) Residential"
        Me.Label135.Top = 7.7!
        Me.Label135.Width = 0.75!
        Me.Label136.Height = 0.1875!
        Me.Label136.HyperLink = Nothing
        Me.Label136.Left = 2.438!
        Me.Label136.Name = "Label136"
        Me.Label136.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label136.Text = "(4) Lakeshore"
        Me.Label136.Top = 7.888!
        Me.Label136.Width = 0.75!
        Me.Label137.Height = 0.1875!
        Me.Label137.HyperLink = Nothing
        Me.Label137.Left = 3.188!
        Me.Label137.Name = "Label137"
        Me.Label137.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label137.Text = "(5) Vacant Lots"
        Me.Label137.Top = 7.888!
        Me.Label137.Width = 0.75!
        Me.Label138.Height = 0.1875!
        Me.Label138.HyperLink = Nothing
        Me.Label138.Left = 4.0!
        Me.Label138.Name = "Label138"
        Me.Label138.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label138.Text = "(6) Mobile homes"
        Me.Label138.Top = 7.888!
        Me.Label138.Width = 0.875!
        Me.Label139.Height = 0.1875!
        Me.Label139.HyperLink = Nothing
        Me.Label139.Left = 6.313!
        Me.Label139.Name = "Label139"
        Me.Label139.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label139.Text = "(slide out or additions)"
        Me.Label139.Top = 8.95!
        Me.Label139.Width = 1.125!
        Me.Label140.Height = 0.1875!
        Me.Label140.HyperLink = Nothing
        Me.Label140.Left = 3.813!
        Me.Label140.Name = "Label140"
        Me.Label140.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label140.Text = "(3) Telephone"
        Me.Label140.Top = 9.325!
        Me.Label140.Width = 0.8125!
        Me.Label141.Height = 0.1875!
        Me.Label141.HyperLink = Nothing
        Me.Label141.Left = 2.688!
        Me.Label141.Name = "Label141"
        Me.Label141.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label141.Text = "(1) State"
        Me.Label141.Top = 9.7!
        Me.Label141.Width = 0.4375!
        Me.Label142.Height = 0.1875!
        Me.Label142.HyperLink = Nothing
        Me.Label142.Left = 2.813!
        Me.Label142.Name = "Label142"
        Me.Label142.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label142.Text = "(2) Personally"
        Me.Label142.Top = 9.45!
        Me.Label142.Width = 0.875!
        Me.Label143.Height = 0.1875!
        Me.Label143.HyperLink = Nothing
        Me.Label143.Left = 3.813!
        Me.Label143.Name = "Label143"
        Me.Label143.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label143.Text = "(3) Local"
        Me.Label143.Top = 9.7!
        Me.Label143.Width = 0.5!
        Me.Label144.Height = 0.1875!
        Me.Label144.HyperLink = Nothing
        Me.Label144.Left = 3.188!
        Me.Label144.Name = "Label144"
        Me.Label144.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label144.Text = "(2) County"
        Me.Label144.Top = 9.7!
        Me.Label144.Width = 0.5625!
        Me.Label145.Height = 0.1875!
        Me.Label145.HyperLink = Nothing
        Me.Label145.Left = 2.625!
        Me.Label145.Name = "Label145"
        Me.Label145.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label145.Text = "(3) Change"
        Me.Label145.Top = 9.95!
        Me.Label145.Width = 0.625!
        Me.Label146.Height = 0.1875!
        Me.Label146.HyperLink = Nothing
        Me.Label146.Left = 2.125!
        Me.Label146.Name = "Label146"
        Me.Label146.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label146.Text = "(2) Add"
        Me.Label146.Top = 9.95!
        Me.Label146.Width = 0.4375!
        Me.Label147.Height = 0.1875!
        Me.Label147.HyperLink = Nothing
        Me.Label147.Left = 2.813!
        Me.Label147.Name = "Label147"
        Me.Label147.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label147.Text = "(1) Correspondence"
        Me.Label147.Top = 9.325!
        Me.Label147.Width = 0.9375!
        Me.Label148.Height = 0.1875!
        Me.Label148.HyperLink = Nothing
        Me.Label148.Left = 3.813!
        Me.Label148.Name = "Label148"
        Me.Label148.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label148.Text = "(4) __________"
        Me.Label148.Top = 9.45!
        Me.Label148.Width = 0.8125!
        Me.Label149.Height = 0.1875!
        Me.Label149.HyperLink = Nothing
        Me.Label149.Left = 1.938!
        Me.Label149.Name = "Label149"
        Me.Label149.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label149.Text = "(2) No. Remove from study. Explanation on back."
        Me.Label149.Top = 9.138!
        Me.Label149.Width = 2.4375!
        Me.Label150.Height = 0.1875!
        Me.Label150.HyperLink = Nothing
        Me.Label150.Left = 1.5!
        Me.Label150.Name = "Label150"
        Me.Label150.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label150.Text = "(1) Yes"
        Me.Label150.Top = 9.138!
        Me.Label150.Width = 0.375!
        Me.Label151.Height = 0.1875!
        Me.Label151.HyperLink = Nothing
        Me.Label151.Left = 6.0!
        Me.Label151.Name = "Label151"
        Me.Label151.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label151.Text = "(1) Yes"
        Me.Label151.Top = 3.238!
        Me.Label151.Width = 0.375!
        Me.Label152.Height = 0.1875!
        Me.Label152.HyperLink = Nothing
        Me.Label152.Left = 2.688!
        Me.Label152.Name = "Label152"
        Me.Label152.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label152.Text = "(2) Townships"
        Me.Label152.Top = 8.075!
        Me.Label152.Width = 0.8125!
        Me.Label153.Height = 0.1875!
        Me.Label153.HyperLink = Nothing
        Me.Label153.Left = 2.125!
        Me.Label153.Name = "Label153"
        Me.Label153.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label153.Text = "(1) Cities"
        Me.Label153.Top = 8.075!
        Me.Label153.Width = 0.5!
        Me.Label154.Height = 0.1875!
        Me.Label154.HyperLink = Nothing
        Me.Label154.Left = 6.438!
        Me.Label154.Name = "Label154"
        Me.Label154.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label154.Text = "(2) No"
        Me.Label154.Top = 3.238!
        Me.Label154.Width = 0.375!
        Me.Label155.Height = 0.1875!
        Me.Label155.HyperLink = Nothing
        Me.Label155.Left = 1.5!
        Me.Label155.Name = "Label155"
        Me.Label155.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label155.Text = "(If unplatted and less than 1 acre - enter 1 acre)"
        Me.Label155.Top = 8.45!
        Me.Label155.Width = 2.3125!
        Me.Label156.Height = 0.1875!
        Me.Label156.HyperLink = Nothing
        Me.Label156.Left = 2.0!
        Me.Label156.Name = "Label156"
        Me.Label156.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label156.Text = "(Drop the fractional acre)"
        Me.Label156.Top = 8.263!
        Me.Label156.Width = 1.25!
        Me.Label157.Height = 0.25!
        Me.Label157.HyperLink = Nothing
        Me.Label157.Left = 7.125!
        Me.Label157.Name = "Label157"
        Me.Label157.Style = "font-family: Times New Roman; font-size: 6pt; font-weight: bold; text-align: cen" & _
    "ter; ddo-char-set: 0"
        Me.Label157.Text = "24815(11/00)"
        Me.Label157.Top = 9.888!
        Me.Label157.Width = 0.3125!
        Me.txtLegal1.CanGrow = False
        Me.txtLegal1.Height = 0.156!
        Me.txtLegal1.Left = 0.812!
        Me.txtLegal1.Name = "txtLegal1"
        Me.txtLegal1.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space:" & _
    " nowrap; ddo-char-set: 0"
        Me.txtLegal1.Text = Nothing
        Me.txtLegal1.Top = 0.656!
        Me.txtLegal1.Visible = False
        Me.txtLegal1.Width = 0.4375002!
        Me.txtLegal2.CanGrow = False
        Me.txtLegal2.Height = 0.156!
        Me.txtLegal2.Left = 0.812!
        Me.txtLegal2.Name = "txtLegal2"
        Me.txtLegal2.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space:" & _
    " nowrap; ddo-char-set: 0"
        Me.txtLegal2.Text = Nothing
        Me.txtLegal2.Top = 0.812!
        Me.txtLegal2.Visible = False
        Me.txtLegal2.Width = 0.4375002!
        Me.txtLegal3.CanGrow = False
        Me.txtLegal3.Height = 0.156!
        Me.txtLegal3.Left = 0.812!
        Me.txtLegal3.Name = "txtLegal3"
        Me.txtLegal3.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space:" & _
    " nowrap; ddo-char-set: 0"
        Me.txtLegal3.Text = Nothing
        Me.txtLegal3.Top = 0.937!
        Me.txtLegal3.Visible = False
        Me.txtLegal3.Width = 0.4375002!
        Me.lblAttached.Height = 0.125!
        Me.lblAttached.HyperLink = Nothing
        Me.lblAttached.Left = 5.563!
        Me.lblAttached.Name = "lblAttached"
        Me.lblAttached.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set" & _
    ": 0"
        Me.lblAttached.Text = "* * * SEE ATTACHED * * *"
        Me.lblAttached.Top = 1.687!
        Me.lblAttached.Visible = False
        Me.lblAttached.Width = 1.5!
        Me.txtDocID.DataField = "DocID"
        Me.txtDocID.Height = 0.125!
        Me.txtDocID.Left = 2.625!
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Text = "TextBox1"
        Me.txtDocID.Top = 2.3125!
        Me.txtDocID.Visible = False
        Me.txtDocID.Width = 0.25!
        Me.txtLegal4.CanGrow = False
        Me.txtLegal4.Height = 0.156!
        Me.txtLegal4.Left = 4.124!
        Me.txtLegal4.Name = "txtLegal4"
        Me.txtLegal4.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; white-space:" & _
    " nowrap; ddo-char-set: 0"
        Me.txtLegal4.Text = Nothing
        Me.txtLegal4.Top = 1.625!
        Me.txtLegal4.Width = 3.553!
        Me.Shape19.Height = 0.17!
        Me.Shape19.Left = 0.063!
        Me.Shape19.Name = "Shape19"
        Me.Shape19.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape19.Top = 8.091!
        Me.Shape19.Width = 0.3!
        Me.txtJurisCode.Height = 0.1875!
        Me.txtJurisCode.Left = 6.75!
        Me.txtJurisCode.Name = "txtJurisCode"
        Me.txtJurisCode.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.txtJurisCode.Text = Nothing
        Me.txtJurisCode.Top = 0.1875!
        Me.txtJurisCode.Width = 0.6875!
        Me.txtAssessorNumber.Height = 0.1875!
        Me.txtAssessorNumber.Left = 5.125!
        Me.txtAssessorNumber.Name = "txtAssessorNumber"
        Me.txtAssessorNumber.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cen" & _
    "ter; ddo-char-set: 0"
        Me.txtAssessorNumber.Text = Nothing
        Me.txtAssessorNumber.Top = 2.5625!
        Me.txtAssessorNumber.Width = 1.625!
        Me.txtAssessorList.Height = 0.1875!
        Me.txtAssessorList.Left = 4.3125!
        Me.txtAssessorList.Name = "txtAssessorList"
        Me.txtAssessorList.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: cen" & _
    "ter; ddo-char-set: 0"
        Me.txtAssessorList.Text = Nothing
        Me.txtAssessorList.Top = 3.625!
        Me.txtAssessorList.Width = 3.125!
        Me.txtMoreAssessor.Height = 0.1875!
        Me.txtMoreAssessor.Left = 4.3125!
        Me.txtMoreAssessor.Name = "txtMoreAssessor"
        Me.txtMoreAssessor.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set" & _
    ": 0"
        Me.txtMoreAssessor.Text = Nothing
        Me.txtMoreAssessor.Top = 3.8125!
        Me.txtMoreAssessor.Width = 3.125!
        Me.txtAddAssessor.Height = 0.1875!
        Me.txtAddAssessor.Left = 5.125!
        Me.txtAddAssessor.Name = "txtAddAssessor"
        Me.txtAddAssessor.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set" & _
    ": 0"
        Me.txtAddAssessor.Text = Nothing
        Me.txtAddAssessor.Top = 3.4375!
        Me.txtAddAssessor.Width = 2.3125!
        Me.txtLegalsAll.CanGrow = False
        Me.txtLegalsAll.Height = 0.657!
        Me.txtLegalsAll.Left = 3.187!
        Me.txtLegalsAll.Name = "txtLegalsAll"
        Me.txtLegalsAll.Style = "font-family: Courier New; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.txtLegalsAll.Text = Nothing
        Me.txtLegalsAll.Top = 1.823!
        Me.txtLegalsAll.Width = 4.251!
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.25!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.3!
        Me.PageSettings.Margins.Top = 0.25!
        Me.PageSettings.MirrorMargins = True
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.Custom
        Me.PageSettings.PaperName = "Custom paper"
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.677083!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 1" & _
                    "0pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label158, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label159, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCounty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSheet, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtJurisCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMoreAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddAssessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegalsAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
End Namespace
