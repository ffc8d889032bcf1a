Namespace BrateNo
Partial Public Class rptScheduleBx
    Inherits GrapeCity.ActiveReports.SectionReport

#Region " ActiveReport Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptScheduleBx))
        '
        'Label20
        '
        Me.Label20.Left = 0.063F
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label20.Text = "13"
        Me.Label20.Top = 3.863F
        Me.Label20.Width = 0.3125F
        '
        'txtCode
        '
        Me.txtCode.DataField = "Code"
        Me.txtCode.Height = 0.1875F
        Me.txtCode.Left = 0.625F
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.txtCode.Text = Nothing
        Me.txtCode.Top = 3.8F
        Me.txtCode.Width = 0.8125F
        '
        'Label21
        '
        Me.Label21.Height = 0.125F
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0.063F
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label21.Text = "14-15"
        Me.Label21.Top = 4.175F
        Me.Label21.Width = 0.3125F
        '
        'Label22
        '
        Me.Label22.Height = 0.125F
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.063F
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label22.Text = "16-18"
        Me.Label22.Top = 4.488F
        Me.Label22.Width = 0.3125F
        '
        'Label23
        '
        Me.Label23.Height = 0.125F
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0.063F
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label23.Text = "19-21"
        Me.Label23.Top = 4.8F
        Me.Label23.Width = 0.3125F
        '
        'Label24
        '
        Me.Label24.Height = 0.125F
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 0.063F
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label24.Text = "22-24"
        Me.Label24.Top = 5.113F
        Me.Label24.Width = 0.3125F
        '
        'Label25
        '
        Me.Label25.Height = 0.125F
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.063F
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label25.Text = "25-30"
        Me.Label25.Top = 5.375F
        Me.Label25.Width = 0.3125F
        '
        'Label26
        '
        Me.Label26.Height = 0.125F
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.063F
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label26.Text = "31"
        Me.Label26.Top = 5.688F
        Me.Label26.Width = 0.3125F
        '
        'Label27
        '
        Me.Label27.Height = 0.125F
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0.063F
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label27.Text = "32-33"
        Me.Label27.Top = 6.0F
        Me.Label27.Width = 0.3125F
        '
        'Label28
        '
        Me.Label28.Height = 0.125F
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0.0625F
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label28.Text = "34-36"
        Me.Label28.Top = 6.3125F
        Me.Label28.Width = 0.3125F
        '
        'Label29
        '
        Me.Label29.Height = 0.125F
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0.063F
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label29.Text = "37-39"
        Me.Label29.Top = 6.625F
        Me.Label29.Width = 0.3125F
        '
        'Label30
        '
        Me.Label30.Height = 0.125F
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 0.063F
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label30.Text = "40"
        Me.Label30.Top = 6.925F
        Me.Label30.Width = 0.3125F
        '
        'Label31
        '
        Me.Label31.Height = 0.125F
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 0.063F
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label31.Text = "41-49"
        Me.Label31.Top = 7.185F
        Me.Label31.Width = 0.3125F
        '
        'Label32
        '
        Me.Label32.Height = 0.125F
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 0.063F
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label32.Text = "50-58"
        Me.Label32.Top = 7.48F
        Me.Label32.Width = 0.3125F
        '
        'Label33
        '
        Me.Label33.Height = 0.125F
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 0.063F
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label33.Text = "59"
        Me.Label33.Top = 7.79F
        Me.Label33.Width = 0.313F
        '
        'Label35
        '
        Me.Label35.Height = 0.125F
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0.0625F
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label35.Text = "61-64"
        Me.Label35.Top = 8.4375F
        Me.Label35.Width = 0.313F
        '
        'Label36
        '
        Me.Label36.Height = 0.125F
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 0.063F
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label36.Text = "65-69"
        Me.Label36.Top = 8.72F
        Me.Label36.Width = 0.313F
        '
        'Label37
        '
        Me.Label37.Height = 0.125F
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.063F
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label37.Text = "70"
        Me.Label37.Top = 9.035F
        Me.Label37.Width = 0.313F
        '
        'Label38
        '
        Me.Label38.Height = 0.125F
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 0.063F
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label38.Text = "71"
        Me.Label38.Top = 9.348F
        Me.Label38.Width = 0.313F
        '
        'Label39
        '
        Me.Label39.Height = 0.125F
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 0.063F
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label39.Text = "72"
        Me.Label39.Top = 9.65F
        Me.Label39.Width = 0.313F
        '
        'Label40
        '
        Me.Label40.Height = 0.125F
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0.063F
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label40.Text = "80"
        Me.Label40.Top = 9.98F
        Me.Label40.Width = 0.313F
        '
        'Line5
        '
        Me.Line5.Height = 0.0F
        Me.Line5.Left = 0.0625F
        Me.Line5.LineWeight = 4.0F
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 1.625F
        Me.Line5.Width = 7.375F
        Me.Line5.X1 = 0.0625F
        Me.Line5.X2 = 7.4375F
        Me.Line5.Y1 = 1.625F
        Me.Line5.Y2 = 1.625F
        '
        'Line6
        '
        Me.Line6.Height = 0.0F
        Me.Line6.Left = 0.0625F
        Me.Line6.LineWeight = 4.0F
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 2.5F
        Me.Line6.Width = 7.375F
        Me.Line6.X1 = 0.0625F
        Me.Line6.X2 = 7.4375F
        Me.Line6.Y1 = 2.5F
        Me.Line6.Y2 = 2.5F
        '
        'Line7
        '
        Me.Line7.Height = 0.875F
        Me.Line7.Left = 2.25F
        Me.Line7.LineWeight = 1.0F
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 1.625F
        Me.Line7.Width = 0.0F
        Me.Line7.X1 = 2.25F
        Me.Line7.X2 = 2.25F
        Me.Line7.Y1 = 1.625F
        Me.Line7.Y2 = 2.5F
        '
        'Line8
        '
        Me.Line8.Height = 0.875F
        Me.Line8.Left = 3.125F
        Me.Line8.LineWeight = 1.0F
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 1.625F
        Me.Line8.Width = 0.0F
        Me.Line8.X1 = 3.125F
        Me.Line8.X2 = 3.125F
        Me.Line8.Y1 = 1.625F
        Me.Line8.Y2 = 2.5F
        '
        'Label9
        '
        Me.Label9.Height = 0.3125F
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.125F
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label9.Text = "Date of Transaction"
        Me.Label9.Top = 1.6875F
        Me.Label9.Width = 0.8125F
        '
        'Label10
        '
        Me.Label10.Height = 0.125F
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.0625F
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Bell MT; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label10.Text = "Full Amount"
        Me.Label10.Top = 1.6875F
        Me.Label10.Width = 1.0F
        '
        'Label11
        '
        Me.Label11.Height = 0.1875F
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 1.0625F
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label11.Text = "of Consideration"
        Me.Label11.Top = 1.8125F
        Me.Label11.Width = 1.0F
        '
        'Label12
        '
        Me.Label12.Height = 0.4375F
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 2.3125F
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label12.Text = "Book and Page or Document Number"
        Me.Label12.Top = 1.6875F
        Me.Label12.Width = 0.8125F
        '
        'Label13
        '
        Me.Label13.Height = 0.1875F
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 3.1875F
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Legal Description"
        Me.Label13.Top = 1.6875F
        Me.Label13.Width = 1.125F
        '
        'Line9
        '
        Me.Line9.Height = 0.0F
        Me.Line9.Left = 0.125F
        Me.Line9.LineWeight = 1.0F
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 2.3125F
        Me.Line9.Width = 0.8125F
        Me.Line9.X1 = 0.125F
        Me.Line9.X2 = 0.9375F
        Me.Line9.Y1 = 2.3125F
        Me.Line9.Y2 = 2.3125F
        '
        'Label14
        '
        Me.Label14.Height = 0.125F
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.25F
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: center; ddo-char-set: 0"
        Me.Label14.Text = "Date"
        Me.Label14.Top = 2.3125F
        Me.Label14.Width = 0.5625F
        '
        'Line10
        '
        Me.Line10.Height = 0.0F
        Me.Line10.Left = 1.25F
        Me.Line10.LineWeight = 1.0F
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 2.3125F
        Me.Line10.Width = 0.8125F
        Me.Line10.X1 = 1.25F
        Me.Line10.X2 = 2.0625F
        Me.Line10.Y1 = 2.3125F
        Me.Line10.Y2 = 2.3125F
        '
        'Label15
        '
        Me.Label15.Height = 0.1875F
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.125F
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label15.Text = "$"
        Me.Label15.Top = 2.125F
        Me.Label15.Width = 0.125F
        '
        'txtDate
        '
        Me.txtDate.DataField = "DocumentDate"
        Me.txtDate.Height = 0.1875F
        Me.txtDate.Left = 0.125F
        Me.txtDate.Name = "txtDate"
        Me.txtDate.OutputFormat = resources.GetString("txtDate.OutputFormat")
        Me.txtDate.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: center; vertical-align: bottom; ddo-char-set: 0"
        Me.txtDate.Text = Nothing
        Me.txtDate.Top = 2.125F
        Me.txtDate.Width = 0.8125F
        '
        'txtConsideration
        '
        Me.txtConsideration.DataField = "Consideration"
        Me.txtConsideration.Height = 0.1875F
        Me.txtConsideration.Left = 1.3125F
        Me.txtConsideration.Name = "txtConsideration"
        Me.txtConsideration.OutputFormat = resources.GetString("txtConsideration.OutputFormat")
        Me.txtConsideration.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; vertical-align: bottom; ddo-char-set: 0"
        Me.txtConsideration.Text = Nothing
        Me.txtConsideration.Top = 2.125F
        Me.txtConsideration.Width = 0.75F
        '
        'txtDocNumber
        '
        Me.txtDocNumber.DataField = "DocNumber"
        Me.txtDocNumber.Height = 0.1875F
        Me.txtDocNumber.Left = 2.25F
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.Style = "font-family: Times New Roman; font-size: 9pt; font-weight: bold; text-align: center; vertical-align: bottom; ddo-char-set: 0"
        Me.txtDocNumber.Text = Nothing
        Me.txtDocNumber.Top = 2.125F
        Me.txtDocNumber.Width = 0.875F
        '
        'Shape4
        '
        Me.Shape4.Height = 0.17F
        Me.Shape4.Left = 0.063F
        Me.Shape4.Name = "Shape4"
        Me.Shape4.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape4.Top = 3.55F
        Me.Shape4.Width = 0.3F
        '
        'Shape5
        '
        Me.Shape5.Height = 0.17F
        Me.Shape5.Left = 0.063F
        Me.Shape5.Name = "Shape5"
        Me.Shape5.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape5.Top = 3.852F
        Me.Shape5.Width = 0.3F
        '
        'Shape6
        '
        Me.Shape6.Height = 0.17F
        Me.Shape6.Left = 0.063F
        Me.Shape6.Name = "Shape6"
        Me.Shape6.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape6.Top = 4.162F
        Me.Shape6.Width = 0.3F
        '
        'Shape7
        '
        Me.Shape7.Height = 0.17F
        Me.Shape7.Left = 0.063F
        Me.Shape7.Name = "Shape7"
        Me.Shape7.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape7.Top = 4.488F
        Me.Shape7.Width = 0.3F
        '
        'Shape8
        '
        Me.Shape8.Height = 0.17F
        Me.Shape8.Left = 0.063F
        Me.Shape8.Name = "Shape8"
        Me.Shape8.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape8.Top = 4.8F
        Me.Shape8.Width = 0.3F
        '
        'Shape9
        '
        Me.Shape9.Height = 0.17F
        Me.Shape9.Left = 0.063F
        Me.Shape9.Name = "Shape9"
        Me.Shape9.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape9.Top = 5.092F
        Me.Shape9.Width = 0.3F
        '
        'Shape10
        '
        Me.Shape10.Height = 0.17F
        Me.Shape10.Left = 0.063F
        Me.Shape10.Name = "Shape10"
        Me.Shape10.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape10.Top = 5.352F
        Me.Shape10.Width = 0.3F
        '
        'Shape11
        '
        Me.Shape11.Height = 0.17F
        Me.Shape11.Left = 0.063F
        Me.Shape11.Name = "Shape11"
        Me.Shape11.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape11.Top = 5.661F
        Me.Shape11.Width = 0.3F
        '
        'Shape12
        '
        Me.Shape12.Height = 0.17F
        Me.Shape12.Left = 0.063F
        Me.Shape12.Name = "Shape12"
        Me.Shape12.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape12.Top = 5.971F
        Me.Shape12.Width = 0.3F
        '
        'Shape13
        '
        Me.Shape13.Height = 0.17F
        Me.Shape13.Left = 0.063F
        Me.Shape13.Name = "Shape13"
        Me.Shape13.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape13.Top = 6.281F
        Me.Shape13.Width = 0.3F
        '
        'Shape14
        '
        Me.Shape14.Height = 0.17F
        Me.Shape14.Left = 0.063F
        Me.Shape14.Name = "Shape14"
        Me.Shape14.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape14.Top = 6.591F
        Me.Shape14.Width = 0.3F
        '
        'Shape15
        '
        Me.Shape15.Height = 0.17F
        Me.Shape15.Left = 0.063F
        Me.Shape15.Name = "Shape15"
        Me.Shape15.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape15.Top = 6.901F
        Me.Shape15.Width = 0.3F
        '
        'Shape16
        '
        Me.Shape16.Height = 0.17F
        Me.Shape16.Left = 0.063F
        Me.Shape16.Name = "Shape16"
        Me.Shape16.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape16.Top = 7.156F
        Me.Shape16.Width = 0.3F
        '
        'Shape17
        '
        Me.Shape17.Height = 0.17F
        Me.Shape17.Left = 0.063F
        Me.Shape17.Name = "Shape17"
        Me.Shape17.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape17.Top = 7.471F
        Me.Shape17.Width = 0.3F
        '
        'Shape18
        '
        Me.Shape18.Height = 0.17F
        Me.Shape18.Left = 0.063F
        Me.Shape18.Name = "Shape18"
        Me.Shape18.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape18.Top = 7.781F
        Me.Shape18.Width = 0.3F
        '
        'Shape20
        '
        Me.Shape20.Height = 0.17F
        Me.Shape20.Left = 0.063F
        Me.Shape20.Name = "Shape20"
        Me.Shape20.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape20.Top = 8.401F
        Me.Shape20.Width = 0.3F
        '
        'Shape21
        '
        Me.Shape21.Height = 0.17F
        Me.Shape21.Left = 0.063F
        Me.Shape21.Name = "Shape21"
        Me.Shape21.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape21.Top = 8.71F
        Me.Shape21.Width = 0.3F
        '
        'Shape22
        '
        Me.Shape22.Height = 0.17F
        Me.Shape22.Left = 0.063F
        Me.Shape22.Name = "Shape22"
        Me.Shape22.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape22.Top = 9.02F
        Me.Shape22.Width = 0.3F
        '
        'Shape23
        '
        Me.Shape23.Height = 0.17F
        Me.Shape23.Left = 0.063F
        Me.Shape23.Name = "Shape23"
        Me.Shape23.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape23.Top = 9.33F
        Me.Shape23.Width = 0.3F
        '
        'Shape24
        '
        Me.Shape24.Height = 0.17F
        Me.Shape24.Left = 0.063F
        Me.Shape24.Name = "Shape24"
        Me.Shape24.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape24.Top = 9.64F
        Me.Shape24.Width = 0.3F
        '
        'Shape25
        '
        Me.Shape25.Height = 0.17F
        Me.Shape25.Left = 0.063F
        Me.Shape25.Name = "Shape25"
        Me.Shape25.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999F)
        Me.Shape25.Top = 9.95F
        Me.Shape25.Width = 0.3F
        '
        'Label34
        '
        Me.Label34.Height = 0.125F
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0.063F
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-family: Arial Unicode MS; font-size: 6pt; text-align: center; ddo-char-set: 0"
        Me.Label34.Text = "60"
        Me.Label34.Top = 8.138F
        Me.Label34.Width = 0.313F
        '
        'Line11
        '
        Me.Line11.Height = 0.0F
        Me.Line11.Left = 0.625F
        Me.Line11.LineWeight = 1.0F
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 2.74F
        Me.Line11.Width = 0.8125F
        Me.Line11.X1 = 0.625F
        Me.Line11.X2 = 1.4375F
        Me.Line11.Y1 = 2.74F
        Me.Line11.Y2 = 2.74F
        '
        'Line12
        '
        Me.Line12.Height = 0.0F
        Me.Line12.Left = 0.625F
        Me.Line12.LineWeight = 1.0F
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 3.08F
        Me.Line12.Width = 0.8125F
        Me.Line12.X1 = 0.625F
        Me.Line12.X2 = 1.4375F
        Me.Line12.Y1 = 3.08F
        Me.Line12.Y2 = 3.08F
        '
        'Line13
        '
        Me.Line13.Height = 0.0F
        Me.Line13.Left = 0.625F
        Me.Line13.LineWeight = 1.0F
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 3.36F
        Me.Line13.Width = 0.8125F
        Me.Line13.X1 = 0.625F
        Me.Line13.X2 = 1.4375F
        Me.Line13.Y1 = 3.36F
        Me.Line13.Y2 = 3.36F
        '
        'Line14
        '
        Me.Line14.Height = 0.0F
        Me.Line14.Left = 0.625F
        Me.Line14.LineWeight = 1.0F
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 3.68F
        Me.Line14.Width = 0.8125F
        Me.Line14.X1 = 0.625F
        Me.Line14.X2 = 1.4375F
        Me.Line14.Y1 = 3.68F
        Me.Line14.Y2 = 3.68F
        '
        'Line15
        '
        Me.Line15.Height = 0.0F
        Me.Line15.Left = 0.625F
        Me.Line15.LineWeight = 1.0F
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 3.99F
        Me.Line15.Width = 0.8125F
        Me.Line15.X1 = 0.625F
        Me.Line15.X2 = 1.4375F
        Me.Line15.Y1 = 3.99F
        Me.Line15.Y2 = 3.99F
        '
        'Line16
        '
        Me.Line16.Height = 0.0F
        Me.Line16.Left = 0.625F
        Me.Line16.LineWeight = 1.0F
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 4.3F
        Me.Line16.Width = 0.8125F
        Me.Line16.X1 = 0.625F
        Me.Line16.X2 = 1.4375F
        Me.Line16.Y1 = 4.3F
        Me.Line16.Y2 = 4.3F
        '
        'Line17
        '
        Me.Line17.Height = 0.0F
        Me.Line17.Left = 0.625F
        Me.Line17.LineWeight = 1.0F
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 4.61F
        Me.Line17.Width = 0.8125F
        Me.Line17.X1 = 0.625F
        Me.Line17.X2 = 1.4375F
        Me.Line17.Y1 = 4.61F
        Me.Line17.Y2 = 4.61F
        '
        'Line18
        '
        Me.Line18.Height = 0.0F
        Me.Line18.Left = 0.625F
        Me.Line18.LineWeight = 1.0F
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 4.93F
        Me.Line18.Width = 0.8125F
        Me.Line18.X1 = 0.625F
        Me.Line18.X2 = 1.4375F
        Me.Line18.Y1 = 4.93F
        Me.Line18.Y2 = 4.93F
        '
        'Line19
        '
        Me.Line19.Height = 0.0F
        Me.Line19.Left = 0.625F
        Me.Line19.LineWeight = 1.0F
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 5.24F
        Me.Line19.Width = 0.8125F
        Me.Line19.X1 = 0.625F
        Me.Line19.X2 = 1.4375F
        Me.Line19.Y1 = 5.24F
        Me.Line19.Y2 = 5.24F
        '
        'Line20
        '
        Me.Line20.Height = 0.0F
        Me.Line20.Left = 0.625F
        Me.Line20.LineWeight = 1.0F
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 5.5F
        Me.Line20.Width = 0.8125F
        Me.Line20.X1 = 0.625F
        Me.Line20.X2 = 1.4375F
        Me.Line20.Y1 = 5.5F
        Me.Line20.Y2 = 5.5F
        '
        'Line21
        '
        Me.Line21.Height = 0.0F
        Me.Line21.Left = 0.625F
        Me.Line21.LineWeight = 1.0F
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 5.81F
        Me.Line21.Width = 0.8125F
        Me.Line21.X1 = 0.625F
        Me.Line21.X2 = 1.4375F
        Me.Line21.Y1 = 5.81F
        Me.Line21.Y2 = 5.81F
        '
        'Line22
        '
        Me.Line22.Height = 0.0F
        Me.Line22.Left = 0.625F
        Me.Line22.LineWeight = 1.0F
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 6.13F
        Me.Line22.Width = 0.8125F
        Me.Line22.X1 = 0.625F
        Me.Line22.X2 = 1.4375F
        Me.Line22.Y1 = 6.13F
        Me.Line22.Y2 = 6.13F
        '
        'Line23
        '
        Me.Line23.Height = 0.0F
        Me.Line23.Left = 0.625F
        Me.Line23.LineWeight = 1.0F
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 6.44F
        Me.Line23.Width = 0.8125F
        Me.Line23.X1 = 0.625F
        Me.Line23.X2 = 1.4375F
        Me.Line23.Y1 = 6.44F
        Me.Line23.Y2 = 6.44F
        '
        'Line24
        '
        Me.Line24.Height = 0.0F
        Me.Line24.Left = 0.625F
        Me.Line24.LineWeight = 1.0F
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 6.75F
        Me.Line24.Width = 0.8125F
        Me.Line24.X1 = 0.625F
        Me.Line24.X2 = 1.4375F
        Me.Line24.Y1 = 6.75F
        Me.Line24.Y2 = 6.75F
        '
        'Line25
        '
        Me.Line25.Height = 0.0F
        Me.Line25.Left = 0.625F
        Me.Line25.LineWeight = 1.0F
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 7.06F
        Me.Line25.Width = 0.8125F
        Me.Line25.X1 = 0.625F
        Me.Line25.X2 = 1.4375F
        Me.Line25.Y1 = 7.06F
        Me.Line25.Y2 = 7.06F
        '
        'Line26
        '
        Me.Line26.Height = 0.0F
        Me.Line26.Left = 0.625F
        Me.Line26.LineWeight = 1.0F
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 7.33F
        Me.Line26.Width = 0.8125F
        Me.Line26.X1 = 0.625F
        Me.Line26.X2 = 1.4375F
        Me.Line26.Y1 = 7.33F
        Me.Line26.Y2 = 7.33F
        '
        'Line27
        '
        Me.Line27.Height = 0.0F
        Me.Line27.Left = 0.625F
        Me.Line27.LineWeight = 1.0F
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 7.64F
        Me.Line27.Width = 0.8125F
        Me.Line27.X1 = 0.625F
        Me.Line27.X2 = 1.4375F
        Me.Line27.Y1 = 7.64F
        Me.Line27.Y2 = 7.64F
        '
        'Line28
        '
        Me.Line28.Height = 0.0F
        Me.Line28.Left = 0.625F
        Me.Line28.LineWeight = 1.0F
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 7.95F
        Me.Line28.Width = 0.8125F
        Me.Line28.X1 = 0.625F
        Me.Line28.X2 = 1.4375F
        Me.Line28.Y1 = 7.95F
        Me.Line28.Y2 = 7.95F
        '
        'Line29
        '
        Me.Line29.Height = 0.0F
        Me.Line29.Left = 0.625F
        Me.Line29.LineWeight = 1.0F
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 8.26F
        Me.Line29.Width = 0.8125F
        Me.Line29.X1 = 0.625F
        Me.Line29.X2 = 1.4375F
        Me.Line29.Y1 = 8.26F
        Me.Line29.Y2 = 8.26F
        '
        'Line30
        '
        Me.Line30.Height = 0.0F
        Me.Line30.Left = 0.625F
        Me.Line30.LineWeight = 1.0F
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 8.58F
        Me.Line30.Width = 0.8125F
        Me.Line30.X1 = 0.625F
        Me.Line30.X2 = 1.4375F
        Me.Line30.Y1 = 8.58F
        Me.Line30.Y2 = 8.58F
        '
        'Line31
        '
        Me.Line31.Height = 0.0F
        Me.Line31.Left = 0.625F
        Me.Line31.LineWeight = 1.0F
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 8.89F
        Me.Line31.Width = 0.8125F
        Me.Line31.X1 = 0.625F
        Me.Line31.X2 = 1.4375F
        Me.Line31.Y1 = 8.89F
        Me.Line31.Y2 = 8.89F
        '
        'Line32
        '
        Me.Line32.Height = 0.0F
        Me.Line32.Left = 0.625F
        Me.Line32.LineWeight = 1.0F
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 9.2F
        Me.Line32.Width = 0.8125F
        Me.Line32.X1 = 0.625F
        Me.Line32.X2 = 1.4375F
        Me.Line32.Y1 = 9.2F
        Me.Line32.Y2 = 9.2F
        '
        'Line33
        '
        Me.Line33.Height = 0.0F
        Me.Line33.Left = 0.625F
        Me.Line33.LineWeight = 1.0F
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 9.51F
        Me.Line33.Width = 0.8125F
        Me.Line33.X1 = 0.625F
        Me.Line33.X2 = 1.4375F
        Me.Line33.Y1 = 9.51F
        Me.Line33.Y2 = 9.51F
        '
        'Line34
        '
        Me.Line34.Height = 0.0F
        Me.Line34.Left = 0.625F
        Me.Line34.LineWeight = 1.0F
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 9.83F
        Me.Line34.Width = 0.8125F
        Me.Line34.X1 = 0.625F
        Me.Line34.X2 = 1.4375F
        Me.Line34.Y1 = 9.83F
        Me.Line34.Y2 = 9.83F
        '
        'Line35
        '
        Me.Line35.Height = 0.0F
        Me.Line35.Left = 5.125F
        Me.Line35.LineWeight = 1.0F
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 2.74F
        Me.Line35.Width = 1.6875F
        Me.Line35.X1 = 5.125F
        Me.Line35.X2 = 6.8125F
        Me.Line35.Y1 = 2.74F
        Me.Line35.Y2 = 2.74F
        '
        'Label41
        '
        Me.Label41.Height = 0.1875F
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 0.438F
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label41.Text = "1."
        Me.Label41.Top = 2.565F
        Me.Label41.Width = 0.1875F
        '
        'Label42
        '
        Me.Label42.Height = 0.1875F
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 0.438F
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label42.Text = "2."
        Me.Label42.Top = 2.925F
        Me.Label42.Width = 0.1875F
        '
        'Label43
        '
        Me.Label43.Height = 0.1875F
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 0.438F
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label43.Text = "3."
        Me.Label43.Top = 3.238F
        Me.Label43.Width = 0.1875F
        '
        'Label44
        '
        Me.Label44.Height = 0.1875F
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 0.438F
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label44.Text = "4."
        Me.Label44.Top = 3.55F
        Me.Label44.Width = 0.1875F
        '
        'Label45
        '
        Me.Label45.Height = 0.1875F
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 0.438F
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label45.Text = "5."
        Me.Label45.Top = 3.8F
        Me.Label45.Width = 0.1875F
        '
        'Label46
        '
        Me.Label46.Height = 0.1875F
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 0.438F
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label46.Text = "6."
        Me.Label46.Top = 4.113F
        Me.Label46.Width = 0.1875F
        '
        'Label47
        '
        Me.Label47.Height = 0.1875F
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 0.438F
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label47.Text = "7."
        Me.Label47.Top = 4.425F
        Me.Label47.Width = 0.1875F
        '
        'Label48
        '
        Me.Label48.Height = 0.1875F
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 0.438F
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label48.Text = "8."
        Me.Label48.Top = 4.738F
        Me.Label48.Width = 0.1875F
        '
        'Label49
        '
        Me.Label49.Height = 0.1875F
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 0.438F
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label49.Text = "9."
        Me.Label49.Top = 5.05F
        Me.Label49.Width = 0.1875F
        '
        'Label50
        '
        Me.Label50.Height = 0.1875F
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 0.375F
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-family: Times New Roman; font-size: 9pt; text-align: right; vertical-align: bottom; ddo-char-set: 0"
        Me.Label50.Text = "10."
        Me.Label50.Top = 5.313F
        Me.Label50.Width = 0.25F
    End Sub

#End Region
End Class
End Namespace
