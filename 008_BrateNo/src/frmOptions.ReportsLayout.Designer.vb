Imports PureComponents.ActionSet.Common
Imports PureComponents.ActionSet.Controls
Imports PureComponents.Drawing
#Region "Layout---------------------------------------------------------------------------"
Namespace BrateNo
Partial Class frmOptions
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Dim navigatorsFlag5 As PureComponents.ActionSet.Common.NavigatorsFlag = New PureComponents.ActionSet.Common.NavigatorsFlag
        Dim actionScreenTip43 As PureComponents.ActionSet.Controls.ActionScreenTip = New PureComponents.ActionSet.Controls.ActionScreenTip
        Me.TextBoxRevenueSummaryReportTitle.TabIndex = 11
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(7, 18)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(62, 13)
        Me.Label89.TabIndex = 20
        Me.Label89.Text = "Report Title"
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup12)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup11)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup10)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup9)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup8)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup7)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup6)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup5)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup4)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup3)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup2)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Controls.Add(Me.LabelRevenueAccountGroup1)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Location = New System.Drawing.Point(516, 434)
        Me.GroupBoxRevenueSummaryAccountGroupTags.Name = "GroupBoxRevenueSummaryAccountGroupTags"
        Me.GroupBoxRevenueSummaryAccountGroupTags.Size = New System.Drawing.Size(136, 251)
        Me.GroupBoxRevenueSummaryAccountGroupTags.TabIndex = 94
        Me.GroupBoxRevenueSummaryAccountGroupTags.TabStop = False
        Me.GroupBoxRevenueSummaryAccountGroupTags.Text = "Account Group Tags"
        '
        'LabelRevenueAccountGroup12
        '
        Me.LabelRevenueAccountGroup12.AutoSize = True
        Me.LabelRevenueAccountGroup12.Location = New System.Drawing.Point(7, 231)
        Me.LabelRevenueAccountGroup12.Name = "LabelRevenueAccountGroup12"
        Me.LabelRevenueAccountGroup12.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup12.TabIndex = 11
        '
        'LabelRevenueAccountGroup11
        '
        Me.LabelRevenueAccountGroup11.AutoSize = True
        Me.LabelRevenueAccountGroup11.Location = New System.Drawing.Point(7, 212)
        Me.LabelRevenueAccountGroup11.Name = "LabelRevenueAccountGroup11"
        Me.LabelRevenueAccountGroup11.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup11.TabIndex = 10
        '
        'LabelRevenueAccountGroup10
        '
        Me.LabelRevenueAccountGroup10.AutoSize = True
        Me.LabelRevenueAccountGroup10.Location = New System.Drawing.Point(7, 193)
        Me.LabelRevenueAccountGroup10.Name = "LabelRevenueAccountGroup10"
        Me.LabelRevenueAccountGroup10.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup10.TabIndex = 9
        '
        'LabelRevenueAccountGroup9
        '
        Me.LabelRevenueAccountGroup9.AutoSize = True
        Me.LabelRevenueAccountGroup9.Location = New System.Drawing.Point(7, 174)
        Me.LabelRevenueAccountGroup9.Name = "LabelRevenueAccountGroup9"
        Me.LabelRevenueAccountGroup9.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup9.TabIndex = 8
        '
        'LabelRevenueAccountGroup8
        '
        Me.LabelRevenueAccountGroup8.AutoSize = True
        Me.LabelRevenueAccountGroup8.Location = New System.Drawing.Point(7, 155)
        Me.LabelRevenueAccountGroup8.Name = "LabelRevenueAccountGroup8"
        Me.LabelRevenueAccountGroup8.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup8.TabIndex = 7
        '
        'LabelRevenueAccountGroup7
        '
        Me.LabelRevenueAccountGroup7.AutoSize = True
        Me.LabelRevenueAccountGroup7.Location = New System.Drawing.Point(7, 136)
        Me.LabelRevenueAccountGroup7.Name = "LabelRevenueAccountGroup7"
        Me.LabelRevenueAccountGroup7.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup7.TabIndex = 6
        '
        'LabelRevenueAccountGroup6
        '
        Me.LabelRevenueAccountGroup6.AutoSize = True
        Me.LabelRevenueAccountGroup6.Location = New System.Drawing.Point(7, 117)
        Me.LabelRevenueAccountGroup6.Name = "LabelRevenueAccountGroup6"
        Me.LabelRevenueAccountGroup6.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup6.TabIndex = 5
        '
        'LabelRevenueAccountGroup5
        '
        Me.LabelRevenueAccountGroup5.AutoSize = True
        Me.LabelRevenueAccountGroup5.Location = New System.Drawing.Point(7, 98)
        Me.LabelRevenueAccountGroup5.Name = "LabelRevenueAccountGroup5"
        Me.LabelRevenueAccountGroup5.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup5.TabIndex = 4
        '
        'LabelRevenueAccountGroup4
        '
        Me.LabelRevenueAccountGroup4.AutoSize = True
        Me.LabelRevenueAccountGroup4.Location = New System.Drawing.Point(7, 79)
        Me.LabelRevenueAccountGroup4.Name = "LabelRevenueAccountGroup4"
        Me.LabelRevenueAccountGroup4.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup4.TabIndex = 3
        '
        'LabelRevenueAccountGroup3
        '
        Me.LabelRevenueAccountGroup3.AutoSize = True
        Me.LabelRevenueAccountGroup3.Location = New System.Drawing.Point(7, 60)
        Me.LabelRevenueAccountGroup3.Name = "LabelRevenueAccountGroup3"
        Me.LabelRevenueAccountGroup3.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup3.TabIndex = 2
        '
        'LabelRevenueAccountGroup2
        '
        Me.LabelRevenueAccountGroup2.AutoSize = True
        Me.LabelRevenueAccountGroup2.Location = New System.Drawing.Point(7, 41)
        Me.LabelRevenueAccountGroup2.Name = "LabelRevenueAccountGroup2"
        Me.LabelRevenueAccountGroup2.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup2.TabIndex = 1
        '
        'LabelRevenueAccountGroup1
        '
        Me.LabelRevenueAccountGroup1.AutoSize = True
        Me.LabelRevenueAccountGroup1.Location = New System.Drawing.Point(7, 22)
        Me.LabelRevenueAccountGroup1.Name = "LabelRevenueAccountGroup1"
        Me.LabelRevenueAccountGroup1.Size = New System.Drawing.Size(0, 13)
        Me.LabelRevenueAccountGroup1.TabIndex = 0
        '
        'GroupBoxRevenueSummaryCalculations
        '
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummaryFormula5)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label84)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummaryFormula4)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label85)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummaryFormula3)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label86)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummaryFormula2)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label87)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummaryFormula1)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label88)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummarySubtotalName5)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label80)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummarySubtotalName4)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label79)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummarySubtotalName3)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label78)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummarySubtotalName2)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label77)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.TextBoxRevenueSummarySubtotalName1)
        Me.GroupBoxRevenueSummaryCalculations.Controls.Add(Me.Label65)
        Me.GroupBoxRevenueSummaryCalculations.Location = New System.Drawing.Point(9, 434)
        Me.GroupBoxRevenueSummaryCalculations.Name = "GroupBoxRevenueSummaryCalculations"
        Me.GroupBoxRevenueSummaryCalculations.Size = New System.Drawing.Size(501, 251)
        Me.GroupBoxRevenueSummaryCalculations.TabIndex = 93
        Me.GroupBoxRevenueSummaryCalculations.TabStop = False
        Me.GroupBoxRevenueSummaryCalculations.Text = "Subtotal Calculations"
        '
        'TextBoxRevenueSummaryFormula5
        '
        Me.TextBoxRevenueSummaryFormula5.Location = New System.Drawing.Point(211, 207)
        Me.TextBoxRevenueSummaryFormula5.Name = "TextBoxRevenueSummaryFormula5"
        Me.TextBoxRevenueSummaryFormula5.Size = New System.Drawing.Size(284, 21)
        Me.TextBoxRevenueSummaryFormula5.TabIndex = 10
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(211, 191)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(53, 13)
        Me.Label84.TabIndex = 18
        Me.Label84.Text = "Formula 5"
        '
        'TextBoxRevenueSummaryFormula4
        '
        Me.TextBoxRevenueSummaryFormula4.Location = New System.Drawing.Point(211, 166)
        Me.TextBoxRevenueSummaryFormula4.Name = "TextBoxRevenueSummaryFormula4"
        Me.TextBoxRevenueSummaryFormula4.Size = New System.Drawing.Size(284, 21)
        Me.TextBoxRevenueSummaryFormula4.TabIndex = 8
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(211, 150)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(53, 13)
        Me.Label85.TabIndex = 16
        Me.Label85.Text = "Formula 4"
        '
        'TextBoxRevenueSummaryFormula3
        '
        Me.TextBoxRevenueSummaryFormula3.Location = New System.Drawing.Point(211, 124)
        Me.TextBoxRevenueSummaryFormula3.Name = "TextBoxRevenueSummaryFormula3"
        Me.TextBoxRevenueSummaryFormula3.Size = New System.Drawing.Size(284, 21)
        Me.TextBoxRevenueSummaryFormula3.TabIndex = 6
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(211, 108)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(53, 13)
        Me.Label86.TabIndex = 14
        Me.Label86.Text = "Formula 3"
        '
        'TextBoxRevenueSummaryFormula2
        '
        Me.TextBoxRevenueSummaryFormula2.Location = New System.Drawing.Point(211, 82)
        Me.TextBoxRevenueSummaryFormula2.Name = "TextBoxRevenueSummaryFormula2"
        Me.TextBoxRevenueSummaryFormula2.Size = New System.Drawing.Size(284, 21)
        Me.TextBoxRevenueSummaryFormula2.TabIndex = 4
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(211, 66)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(53, 13)
        Me.Label87.TabIndex = 12
        Me.Label87.Text = "Formula 2"
        '
        'TextBoxRevenueSummaryFormula1
        '
        Me.TextBoxRevenueSummaryFormula1.Location = New System.Drawing.Point(211, 40)
        Me.TextBoxRevenueSummaryFormula1.Name = "TextBoxRevenueSummaryFormula1"
        Me.TextBoxRevenueSummaryFormula1.Size = New System.Drawing.Size(284, 21)
        Me.TextBoxRevenueSummaryFormula1.TabIndex = 2
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(211, 24)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(53, 13)
        Me.Label88.TabIndex = 10
        Me.Label88.Text = "Formula 1"
        '
        'TextBoxRevenueSummarySubtotalName5
        '
        Me.TextBoxRevenueSummarySubtotalName5.Location = New System.Drawing.Point(7, 207)
        Me.TextBoxRevenueSummarySubtotalName5.Name = "TextBoxRevenueSummarySubtotalName5"
        Me.TextBoxRevenueSummarySubtotalName5.Size = New System.Drawing.Size(196, 21)
        Me.TextBoxRevenueSummarySubtotalName5.TabIndex = 9
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(7, 191)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(86, 13)
        Me.Label80.TabIndex = 8
        Me.Label80.Text = "Subtotal Name 5"
        '
        'TextBoxRevenueSummarySubtotalName4
        '
        Me.TextBoxRevenueSummarySubtotalName4.Location = New System.Drawing.Point(7, 166)
        Me.TextBoxRevenueSummarySubtotalName4.Name = "TextBoxRevenueSummarySubtotalName4"
        Me.TextBoxRevenueSummarySubtotalName4.Size = New System.Drawing.Size(196, 21)
        Me.TextBoxRevenueSummarySubtotalName4.TabIndex = 7
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(7, 150)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(86, 13)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Subtotal Name 4"
        '
        'TextBoxRevenueSummarySubtotalName3
        '
        Me.TextBoxRevenueSummarySubtotalName3.Location = New System.Drawing.Point(7, 124)
        Me.TextBoxRevenueSummarySubtotalName3.Name = "TextBoxRevenueSummarySubtotalName3"
        Me.TextBoxRevenueSummarySubtotalName3.Size = New System.Drawing.Size(196, 21)
        Me.TextBoxRevenueSummarySubtotalName3.TabIndex = 5
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(7, 108)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(86, 13)
        Me.Label78.TabIndex = 4
        Me.Label78.Text = "Subtotal Name 3"
        '
        'TextBoxRevenueSummarySubtotalName2
        '
        Me.TextBoxRevenueSummarySubtotalName2.Location = New System.Drawing.Point(7, 82)
        Me.TextBoxRevenueSummarySubtotalName2.Name = "TextBoxRevenueSummarySubtotalName2"
        Me.TextBoxRevenueSummarySubtotalName2.Size = New System.Drawing.Size(196, 21)
        Me.TextBoxRevenueSummarySubtotalName2.TabIndex = 3
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(7, 66)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(86, 13)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "Subtotal Name 2"
        '
        'TextBoxRevenueSummarySubtotalName1
        '
        Me.TextBoxRevenueSummarySubtotalName1.Location = New System.Drawing.Point(7, 40)
        Me.TextBoxRevenueSummarySubtotalName1.Name = "TextBoxRevenueSummarySubtotalName1"
        Me.TextBoxRevenueSummarySubtotalName1.Size = New System.Drawing.Size(196, 21)
        Me.TextBoxRevenueSummarySubtotalName1.TabIndex = 1
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(7, 24)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(86, 13)
        Me.Label65.TabIndex = 0
        Me.Label65.Text = "Subtotal Name 1"
        '
        'OptionHeaderRevenueSummaryOptions
        '
        Me.OptionHeaderRevenueSummaryOptions.Caption = "Revenue Summary Options"
        Me.OptionHeaderRevenueSummaryOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeaderRevenueSummaryOptions.Location = New System.Drawing.Point(9, 404)
        Me.OptionHeaderRevenueSummaryOptions.Name = "OptionHeaderRevenueSummaryOptions"
        Me.OptionHeaderRevenueSummaryOptions.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeaderRevenueSummaryOptions.TabIndex = 92
        '
        'OptionHeader13
        '
        Me.OptionHeader13.Caption = "Label Options"
        Me.OptionHeader13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader13.Location = New System.Drawing.Point(9, 282)
        Me.OptionHeader13.Name = "OptionHeader13"
        Me.OptionHeader13.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader13.TabIndex = 91
        '
        'OptionHeader12
        '
        Me.OptionHeader12.Caption = "Disclaimers"
        Me.OptionHeader12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader12.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader12.Name = "OptionHeader12"
        Me.OptionHeader12.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader12.TabIndex = 90
        '
        'txtLienDisclaimer
        '
        Me.txtLienDisclaimer.Location = New System.Drawing.Point(336, 170)
        Me.txtLienDisclaimer.Multiline = True
        Me.txtLienDisclaimer.Name = "txtLienDisclaimer"
        Me.txtLienDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLienDisclaimer.Size = New System.Drawing.Size(278, 78)
        Me.txtLienDisclaimer.TabIndex = 6
        '
        'txtLocDisclaimer
        '
        Me.txtLocDisclaimer.Location = New System.Drawing.Point(336, 69)
        Me.txtLocDisclaimer.Multiline = True
        Me.txtLocDisclaimer.Name = "txtLocDisclaimer"
        Me.txtLocDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLocDisclaimer.Size = New System.Drawing.Size(278, 78)
        Me.txtLocDisclaimer.TabIndex = 5
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(336, 154)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(144, 13)
        Me.Label70.TabIndex = 76
        Me.Label70.Text = "Lien search report disclaimer:"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(336, 53)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(122, 13)
        Me.Label69.TabIndex = 74
        Me.Label69.Text = "Locate report disclaimer:"
        '
        'chkShowLienDisclaimer
        '
        Me.chkShowLienDisclaimer.AutoSize = True
        Me.chkShowLienDisclaimer.Location = New System.Drawing.Point(339, 357)
        Me.chkShowLienDisclaimer.Name = "chkShowLienDisclaimer"
        Me.chkShowLienDisclaimer.Size = New System.Drawing.Size(251, 17)
        Me.chkShowLienDisclaimer.TabIndex = 10
        Me.chkShowLienDisclaimer.Text = "Show disclaimer message on lien search reports"
        Me.chkShowLienDisclaimer.UseVisualStyleBackColor = True
        Me.chkShowLienDisclaimer.Visible = False
        '
        'chkSendLabelSize
        '
        Me.chkSendLabelSize.AutoSize = True
        Me.chkSendLabelSize.Location = New System.Drawing.Point(26, 357)
        Me.chkSendLabelSize.Name = "chkSendLabelSize"
        Me.chkSendLabelSize.Size = New System.Drawing.Size(141, 17)
        Me.chkSendLabelSize.TabIndex = 8
        Me.chkSendLabelSize.Text = "Send label size to printer"
        Me.chkSendLabelSize.UseVisualStyleBackColor = True
        '
        'txtStatementMemo
        '
        Me.txtStatementMemo.Location = New System.Drawing.Point(22, 170)
        Me.txtStatementMemo.Multiline = True
        Me.txtStatementMemo.Name = "txtStatementMemo"
        Me.txtStatementMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatementMemo.Size = New System.Drawing.Size(283, 78)
        Me.txtStatementMemo.TabIndex = 4
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(22, 154)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(176, 13)
        Me.Label54.TabIndex = 72
        Me.Label54.Text = "Customer Statement/Invoice memo:"
        '
        'txtFNRDisclaimer
        '
        Me.txtFNRDisclaimer.Location = New System.Drawing.Point(22, 69)
        Me.txtFNRDisclaimer.Multiline = True
        Me.txtFNRDisclaimer.Name = "txtFNRDisclaimer"
        Me.txtFNRDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFNRDisclaimer.Size = New System.Drawing.Size(278, 78)
        Me.txtFNRDisclaimer.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(22, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(168, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Fee && Reception report disclaimer:"
        '
        'chkShowLocDisclaimer
        '
        Me.chkShowLocDisclaimer.AutoSize = True
        Me.chkShowLocDisclaimer.Location = New System.Drawing.Point(339, 380)
        Me.chkShowLocDisclaimer.Name = "chkShowLocDisclaimer"
        Me.chkShowLocDisclaimer.Size = New System.Drawing.Size(229, 17)
        Me.chkShowLocDisclaimer.TabIndex = 11
        Me.chkShowLocDisclaimer.Text = "Show disclaimer message on locate reports"
        Me.chkShowLocDisclaimer.UseVisualStyleBackColor = True
        Me.chkShowLocDisclaimer.Visible = False
        '
        'cboDefaultReturnLabel
        '
        Me.cboDefaultReturnLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultReturnLabel.FormattingEnabled = True
        Me.cboDefaultReturnLabel.Location = New System.Drawing.Point(336, 329)
        Me.cboDefaultReturnLabel.Name = "cboDefaultReturnLabel"
        Me.cboDefaultReturnLabel.Size = New System.Drawing.Size(264, 21)
        Me.cboDefaultReturnLabel.TabIndex = 9
        '
        'cboDefaultDocLabel
        '
        Me.cboDefaultDocLabel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDefaultDocLabel.FormattingEnabled = True
        Me.cboDefaultDocLabel.Location = New System.Drawing.Point(22, 329)
        Me.cboDefaultDocLabel.Name = "cboDefaultDocLabel"
        Me.cboDefaultDocLabel.Size = New System.Drawing.Size(264, 21)
        Me.cboDefaultDocLabel.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(336, 314)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 13)
        Me.Label19.TabIndex = 81
        Me.Label19.Text = "Default return label:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 314)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(160, 13)
        Me.Label14.TabIndex = 79
        Me.Label14.Text = "Default label (document screen):"
        '
        'tpMortgageReg
        '
        Me.tpMortgageReg.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpMortgageReg.Appearance.PageClient.Options.UseFont = True
        Me.tpMortgageReg.AutoScroll = True
        Me.tpMortgageReg.Controls.Add(Me.MortgageRegistrationsOptionControl1)
        Me.tpMortgageReg.Name = "tpMortgageReg"
        Me.tpMortgageReg.Size = New System.Drawing.Size(676, 389)
        Me.tpMortgageReg.Tag = "GradientNavigationButton4"
        Me.tpMortgageReg.Text = "Mortgage Registration"
        '
        'MortgageRegistrationsOptionControl1
        '
        Me.MortgageRegistrationsOptionControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MortgageRegistrationsOptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.MortgageRegistrationsOptionControl1.Name = "MortgageRegistrationsOptionControl1"
        Me.MortgageRegistrationsOptionControl1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.MortgageRegistrationsOptionControl1.Size = New System.Drawing.Size(676, 381)
        Me.MortgageRegistrationsOptionControl1.TabIndex = 0
        '
        'tpeRecording
        '
        Me.tpeRecording.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpeRecording.Appearance.PageClient.Options.UseFont = True
        Me.tpeRecording.AutoScroll = True
        Me.tpeRecording.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpeRecording.Controls.Add(Me.ERecordingOptionControl1)
        Me.tpeRecording.Name = "tpeRecording"
        Me.tpeRecording.Size = New System.Drawing.Size(676, 389)
        Me.tpeRecording.Text = "eRecording"
        '
        'ERecordingOptionControl1
        '
        Me.ERecordingOptionControl1.BackColor = System.Drawing.Color.White
        Me.ERecordingOptionControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ERecordingOptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.ERecordingOptionControl1.Name = "ERecordingOptionControl1"
        Me.ERecordingOptionControl1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ERecordingOptionControl1.Size = New System.Drawing.Size(676, 768)
        Me.ERecordingOptionControl1.TabIndex = 0
        '
        'tpAutoIndexing
        '
        Me.tpAutoIndexing.Controls.Add(Me.AutoIndexingOptionControl1)
        Me.tpAutoIndexing.Name = "tpAutoIndexing"
        Me.tpAutoIndexing.Size = New System.Drawing.Size(676, 389)
        Me.tpAutoIndexing.Text = "Auto-Indexing"
        '
        'AutoIndexingOptionControl1
        '
        Me.AutoIndexingOptionControl1.BackColor = System.Drawing.Color.White
        Me.AutoIndexingOptionControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.AutoIndexingOptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.AutoIndexingOptionControl1.Name = "AutoIndexingOptionControl1"
        Me.AutoIndexingOptionControl1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.AutoIndexingOptionControl1.Size = New System.Drawing.Size(676, 381)
        Me.AutoIndexingOptionControl1.TabIndex = 0
        '
        'tpTitles
        '
        Me.tpTitles.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpTitles.Appearance.PageClient.Options.UseFont = True
        Me.tpTitles.AutoScroll = True
        Me.tpTitles.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpTitles.Controls.Add(Me.TitlesOptionControl1)
        Me.tpTitles.Name = "tpTitles"
        Me.tpTitles.Size = New System.Drawing.Size(676, 389)
        Me.tpTitles.Text = "Titles"
        '
        'TitlesOptionControl1
        '
        Me.TitlesOptionControl1.BackColor = System.Drawing.Color.White
        Me.TitlesOptionControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TitlesOptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.TitlesOptionControl1.Name = "TitlesOptionControl1"
        Me.TitlesOptionControl1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.TitlesOptionControl1.Size = New System.Drawing.Size(676, 1290)
        Me.TitlesOptionControl1.TabIndex = 0
        '
        'BirthDeathTabPage
        '
        Me.BirthDeathTabPage.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.BirthDeathTabPage.Appearance.PageClient.Options.UseFont = True
        Me.BirthDeathTabPage.AutoScroll = True
        Me.BirthDeathTabPage.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.BirthDeathTabPage.Controls.Add(Me.BirthAndDeathOptionControl1)
        Me.BirthDeathTabPage.Name = "BirthDeathTabPage"
        Me.BirthDeathTabPage.Size = New System.Drawing.Size(676, 389)
        Me.BirthDeathTabPage.Text = "Birth && Death"
        '
        'BirthAndDeathOptionControl1
        '
        Me.BirthAndDeathOptionControl1.BackColor = System.Drawing.Color.White
        Me.BirthAndDeathOptionControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BirthAndDeathOptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.BirthAndDeathOptionControl1.Name = "BirthAndDeathOptionControl1"
        Me.BirthAndDeathOptionControl1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BirthAndDeathOptionControl1.Size = New System.Drawing.Size(676, 381)
        Me.BirthAndDeathOptionControl1.TabIndex = 0
        '
        'PastRecordersTabPage
        '
        Me.PastRecordersTabPage.Controls.Add(Me.PastRecordersOptionControl1)
        Me.PastRecordersTabPage.Name = "PastRecordersTabPage"
        Me.PastRecordersTabPage.Size = New System.Drawing.Size(676, 389)
        Me.PastRecordersTabPage.Text = "Past Recorders"
        '
        'PastRecordersOptionControl1
        '
        Me.PastRecordersOptionControl1.BackColor = System.Drawing.Color.White
        Me.PastRecordersOptionControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PastRecordersOptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.PastRecordersOptionControl1.Name = "PastRecordersOptionControl1"
        Me.PastRecordersOptionControl1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.PastRecordersOptionControl1.Size = New System.Drawing.Size(676, 381)
        Me.PastRecordersOptionControl1.TabIndex = 0
        '
        'ConcealedLicensesTabPage
        '
        Me.ConcealedLicensesTabPage.Controls.Add(Me.ConcealedLicensesOptionControl1)
        Me.ConcealedLicensesTabPage.Name = "ConcealedLicensesTabPage"
        Me.ConcealedLicensesTabPage.Size = New System.Drawing.Size(676, 389)
        Me.ConcealedLicensesTabPage.Text = "Pistol Licenses"
        '
        'ConcealedLicensesOptionControl1
        '
        Me.ConcealedLicensesOptionControl1.BackColor = System.Drawing.Color.White
        Me.ConcealedLicensesOptionControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ConcealedLicensesOptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.ConcealedLicensesOptionControl1.Name = "ConcealedLicensesOptionControl1"
        Me.ConcealedLicensesOptionControl1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.ConcealedLicensesOptionControl1.Size = New System.Drawing.Size(676, 388)
        Me.ConcealedLicensesOptionControl1.TabIndex = 0
        '
        'BusinessRegistrationTabPage
        '
        Me.BusinessRegistrationTabPage.Controls.Add(Me.BusinessRegistrationsOptionControl1)
        Me.BusinessRegistrationTabPage.Name = "BusinessRegistrationTabPage"
        Me.BusinessRegistrationTabPage.Size = New System.Drawing.Size(676, 389)
        Me.BusinessRegistrationTabPage.Text = "Business Registrations"
        '
        'BusinessRegistrationsOptionControl1
        '
        Me.BusinessRegistrationsOptionControl1.BackColor = System.Drawing.Color.White
        Me.BusinessRegistrationsOptionControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BusinessRegistrationsOptionControl1.Location = New System.Drawing.Point(0, 0)
        Me.BusinessRegistrationsOptionControl1.Name = "BusinessRegistrationsOptionControl1"
        Me.BusinessRegistrationsOptionControl1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.BusinessRegistrationsOptionControl1.Size = New System.Drawing.Size(676, 388)
        Me.BusinessRegistrationsOptionControl1.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Office Options"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Navy
        Me.Label59.Location = New System.Drawing.Point(5, 5)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(88, 13)
        Me.Label59.TabIndex = 15
        Me.Label59.Text = "Office Options"
        '
        'Navigator
        '
        Me.Navigator.AllowAnimations = False
        Me.Navigator.Cursor = System.Windows.Forms.Cursors.Default
        Me.Navigator.Items.Add(Me.navPopular)
        Me.Navigator.Items.Add(Me.navReceipting)
        Me.Navigator.Items.Add(Me.navIndexing)
        Me.Navigator.Items.Add(Me.NavigatorGroupPublicPrinting)
        Me.Navigator.Items.Add(Me.navHolidays)
        Me.Navigator.Items.Add(Me.navPT55)
        Me.Navigator.Items.Add(Me.navDeedClasses)
        Me.Navigator.Items.Add(Me.navLabelsAndReports)
        Me.Navigator.Items.Add(Me.navMortgageRegistration)
        Me.Navigator.Items.Add(Me.naveRecording)
        Me.Navigator.Items.Add(Me.navAutoIndex)
        Me.Navigator.Items.Add(Me.navTitles)
        Me.Navigator.Items.Add(Me.navBirthDeath)
        Me.Navigator.Items.Add(Me.navPastRecorders)
        Me.Navigator.Items.Add(Me.navConcealedLicenses)
        Me.Navigator.Items.Add(Me.navBusinessRegistrations)
        Me.Navigator.ItemSize = CType(26, PureComponents.ActionSet.Navigators.NavigatorItemSize)
        Me.Navigator.Location = New System.Drawing.Point(2, 12)
        Me.Navigator.Maximalized = True
        Me.Navigator.Name = "Navigator"
        Me.Navigator.NavigatorMinimalizable = False
        Me.Navigator.ShowImages = False
        Me.Navigator.ShowPlusMinus = False
        Me.Navigator.Size = New System.Drawing.Size(144, 416)
        Me.Navigator.TabIndex = 19
        Me.Navigator.Text = "Navigator"
        '
        'navPopular
        '
        Me.navPopular.Expanded = False
        Me.navPopular.Flag = CType(Nothing, PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navPopular.Image = Nothing
        Me.navPopular.ScreenTip = Nothing
        Me.navPopular.ShowPlusMinus = False
        Me.navPopular.Text = "Popular"
        '
        'navReceipting
        '
        Me.navReceipting.Expanded = False
        Me.navReceipting.Flag = CType(Nothing, PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navReceipting.Image = Nothing
        Me.navReceipting.ScreenTip = Nothing
        Me.navReceipting.ShowPlusMinus = False
        Me.navReceipting.Text = "Receipting"
        '
        'navIndexing
        '
        Me.navIndexing.Expanded = False
        Me.navIndexing.Flag = CType(Nothing, PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navIndexing.Image = Nothing
        Me.navIndexing.ScreenTip = Nothing
        Me.navIndexing.ShowPlusMinus = False
        Me.navIndexing.Text = "Indexing"
        '
        'NavigatorGroupPublicPrinting
        '
        Me.NavigatorGroupPublicPrinting.Expanded = False
        Me.NavigatorGroupPublicPrinting.Flag = navigatorsFlag5
        Me.NavigatorGroupPublicPrinting.Image = CType(resources.GetObject("NavigatorGroupPublicPrinting.Image"), System.Drawing.Image)
        Me.NavigatorGroupPublicPrinting.ScreenTip = actionScreenTip43
        Me.NavigatorGroupPublicPrinting.Text = "Public Printing"
        '
        'navHolidays
        '
        Me.navHolidays.Expanded = False
        Me.navHolidays.Flag = CType(Nothing, PureComponents.ActionSet.Common.NavigatorsFlag)
        Me.navHolidays.Image = Nothing
        Me.navHolidays.ScreenTip = Nothing
        Me.navHolidays.ShowPlusMinus = False
        Me.navHolidays.Text = "Holidays"
        '
        'navPT55
        '
        Me.navPT55.Expanded = False
    End Sub

End Class
End Namespace
#End Region
