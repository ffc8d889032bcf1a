Namespace BrateNo
Partial Class frmOptions
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.IntegrationServiceUserTextBox.TabIndex = 112
        Me.EaServiceUrlTextBox.Location = New System.Drawing.Point(26, 1848)
        Me.EaServiceUrlTextBox.Name = "EaServiceUrlTextBox"
        Me.EaServiceUrlTextBox.Size = New System.Drawing.Size(625, 21)
        Me.EaServiceUrlTextBox.TabIndex = 110
        Me.IntegrationPasswordLabel.AutoSize = True
        Me.IntegrationPasswordLabel.Location = New System.Drawing.Point(153, 1880)
        Me.IntegrationPasswordLabel.Name = "IntegrationPasswordLabel"
        Me.IntegrationPasswordLabel.Size = New System.Drawing.Size(56, 13)
        Me.IntegrationPasswordLabel.TabIndex = 104
        Me.IntegrationPasswordLabel.Text = "Password:"
        Me.IntegrationUserLabel.AutoSize = True
        Me.IntegrationUserLabel.Location = New System.Drawing.Point(26, 1880)
        Me.IntegrationUserLabel.Name = "IntegrationUserLabel"
        Me.IntegrationUserLabel.Size = New System.Drawing.Size(63, 13)
        Me.IntegrationUserLabel.TabIndex = 103
        Me.IntegrationUserLabel.Text = "User Name:"
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(26, 1833)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(142, 13)
        Me.Label120.TabIndex = 102
        Me.Label120.Text = "Assessor Web Service URL:"
        Me.OptionHeader33.Caption = "Integrations"
        Me.OptionHeader33.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader33.Location = New System.Drawing.Point(9, 1794)
        Me.OptionHeader33.Name = "OptionHeader33"
        Me.OptionHeader33.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader33.TabIndex = 100
        Me.HideRuralLotSearchCheckBox.AutoSize = True
        Me.HideRuralLotSearchCheckBox.Location = New System.Drawing.Point(27, 1508)
        Me.HideRuralLotSearchCheckBox.Name = "HideRuralLotSearchCheckBox"
        Me.HideRuralLotSearchCheckBox.Size = New System.Drawing.Size(238, 17)
        Me.HideRuralLotSearchCheckBox.TabIndex = 99
        Me.HideRuralLotSearchCheckBox.Text = "Hide Documents search option for Rural Lots"
        Me.HideRuralLotSearchCheckBox.UseVisualStyleBackColor = True
        Me.OptionHeader30.Caption = "Search settings"
        Me.OptionHeader30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader30.Location = New System.Drawing.Point(9, 1467)
        Me.OptionHeader30.Name = "OptionHeader30"
        Me.OptionHeader30.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader30.TabIndex = 98
        Me.EmailDisclaimerTextBox.AcceptsReturn = True
        Me.EmailDisclaimerTextBox.Location = New System.Drawing.Point(26, 885)
        Me.EmailDisclaimerTextBox.Multiline = True
        Me.EmailDisclaimerTextBox.Name = "EmailDisclaimerTextBox"
        Me.EmailDisclaimerTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EmailDisclaimerTextBox.Size = New System.Drawing.Size(577, 99)
        Me.EmailDisclaimerTextBox.TabIndex = 91
        Me.EmailDisclaimerCheckBox.AutoSize = True
        Me.EmailDisclaimerCheckBox.Location = New System.Drawing.Point(28, 865)
        Me.EmailDisclaimerCheckBox.Name = "EmailDisclaimerCheckBox"
        Me.EmailDisclaimerCheckBox.Size = New System.Drawing.Size(201, 17)
        Me.EmailDisclaimerCheckBox.TabIndex = 90
        Me.EmailDisclaimerCheckBox.Text = "Include disclaimer on outgoing emails"
        Me.EmailDisclaimerCheckBox.UseVisualStyleBackColor = True
        Me.OptionHeader29.Caption = "Email settings"
        Me.OptionHeader29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader29.Location = New System.Drawing.Point(9, 825)
        Me.OptionHeader29.Name = "OptionHeader29"
        Me.OptionHeader29.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader29.TabIndex = 89
        Me.SetCapsOnCheckBox.AutoSize = True
        Me.SetCapsOnCheckBox.Location = New System.Drawing.Point(28, 197)
        Me.SetCapsOnCheckBox.Name = "SetCapsOnCheckBox"
        Me.SetCapsOnCheckBox.Size = New System.Drawing.Size(234, 17)
        Me.SetCapsOnCheckBox.TabIndex = 88
        Me.SetCapsOnCheckBox.Text = "Automatically set Caps Lock on for BrateNo"
        Me.SetCapsOnCheckBox.UseVisualStyleBackColor = True
        Me.iDocDatesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.iDocDatesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.iDocDatesGrid.Location = New System.Drawing.Point(22, 688)
        Me.iDocDatesGrid.Name = "iDocDatesGrid"
        Me.iDocDatesGrid.Size = New System.Drawing.Size(610, 113)
        Me.iDocDatesGrid.TabIndex = 88
        Me.Column1.DataPropertyName = "Caption"
        Me.Column1.HeaderText = "Caption"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 170
        Me.Column2.DataPropertyName = "Value"
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column2.HeaderText = "Value"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 160
        Me.Column3.DataPropertyName = "Type"
        Me.Column3.HeaderText = "Type"
        Me.Column3.Items.AddRange(New Object() {"Value", "Calculated"})
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 200
        Me.OptionHeader28.Caption = "iDoc display dates"
        Me.OptionHeader28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader28.Location = New System.Drawing.Point(9, 643)
        Me.OptionHeader28.Name = "OptionHeader28"
        Me.OptionHeader28.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader28.TabIndex = 81
        Me.CapitalizeOCRCheckBox.AutoSize = True
        Me.CapitalizeOCRCheckBox.Location = New System.Drawing.Point(28, 173)
        Me.CapitalizeOCRCheckBox.Name = "CapitalizeOCRCheckBox"
        Me.CapitalizeOCRCheckBox.Size = New System.Drawing.Size(231, 17)
        Me.CapitalizeOCRCheckBox.TabIndex = 4
        Me.CapitalizeOCRCheckBox.Text = "Automatically capitalize image text selection"
        Me.CapitalizeOCRCheckBox.UseVisualStyleBackColor = True
        Me.OptionHeader5.Caption = "General options"
        Me.OptionHeader5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader5.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader5.Name = "OptionHeader5"
        Me.OptionHeader5.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader5.TabIndex = 78
        Me.OptionHeader6.Caption = "Details about your office"
        Me.OptionHeader6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader6.Location = New System.Drawing.Point(9, 234)
        Me.OptionHeader6.Name = "OptionHeader6"
        Me.OptionHeader6.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader6.TabIndex = 79
        Me.OptionHeader7.Caption = "Image settings"
        Me.OptionHeader7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader7.Location = New System.Drawing.Point(9, 523)
        Me.OptionHeader7.Name = "OptionHeader7"
        Me.OptionHeader7.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader7.TabIndex = 80
        Me.chkTimeFormat.AutoSize = True
        Me.chkTimeFormat.Location = New System.Drawing.Point(28, 152)
        Me.chkTimeFormat.Name = "chkTimeFormat"
        Me.chkTimeFormat.Size = New System.Drawing.Size(278, 17)
        Me.chkTimeFormat.TabIndex = 3
        Me.chkTimeFormat.Text = "Use hh:mm:ss when creating receipts and documents"
        Me.chkTimeFormat.UseVisualStyleBackColor = True
        Me.chkAllowFutureDates.AutoSize = True
        Me.chkAllowFutureDates.Location = New System.Drawing.Point(28, 128)
        Me.chkAllowFutureDates.Name = "chkAllowFutureDates"
        Me.chkAllowFutureDates.Size = New System.Drawing.Size(110, 17)
        Me.chkAllowFutureDates.TabIndex = 2
        Me.chkAllowFutureDates.Text = "Allow future dates"
        Me.chkAllowFutureDates.UseVisualStyleBackColor = True
        Me.txtEmail.Location = New System.Drawing.Point(334, 477)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(264, 21)
        Me.txtEmail.TabIndex = 62
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(334, 459)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(35, 13)
        Me.Label74.TabIndex = 61
        Me.Label74.Text = "Email:"
        Me.txtPhone.Location = New System.Drawing.Point(334, 429)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(264, 21)
        Me.txtPhone.TabIndex = 60
        Me.txtCountyNumber.Location = New System.Drawing.Point(22, 335)
        Me.txtCountyNumber.Name = "txtCountyNumber"
        Me.txtCountyNumber.Size = New System.Drawing.Size(120, 21)
        Me.txtCountyNumber.TabIndex = 42
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(22, 319)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(81, 13)
        Me.Label73.TabIndex = 41
        Me.Label73.Text = "County number:"
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(334, 413)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 13)
        Me.Label72.TabIndex = 59
        Me.Label72.Text = "Phone:"
        Me.radBatchScanningLabelPerDocument.AutoSize = True
        Me.radBatchScanningLabelPerDocument.Location = New System.Drawing.Point(44, 598)
        Me.radBatchScanningLabelPerDocument.Name = "radBatchScanningLabelPerDocument"
        Me.radBatchScanningLabelPerDocument.Size = New System.Drawing.Size(175, 17)
        Me.radBatchScanningLabelPerDocument.TabIndex = 72
        Me.radBatchScanningLabelPerDocument.TabStop = True
        Me.radBatchScanningLabelPerDocument.Text = "the first page of each document"
        Me.radBatchScanningLabelPerDocument.UseVisualStyleBackColor = True
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(22, 561)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(267, 13)
        Me.Label67.TabIndex = 71
        Me.Label67.Text = "When batch scanning documents, barcodes will be on:"
        Me.radBatchScanningLabelPerPage.AutoSize = True
        Me.radBatchScanningLabelPerPage.Location = New System.Drawing.Point(44, 579)
        Me.radBatchScanningLabelPerPage.Name = "radBatchScanningLabelPerPage"
        Me.radBatchScanningLabelPerPage.Size = New System.Drawing.Size(78, 17)
        Me.radBatchScanningLabelPerPage.TabIndex = 70
        Me.radBatchScanningLabelPerPage.TabStop = True
        Me.radBatchScanningLabelPerPage.Text = "every page"
        Me.radBatchScanningLabelPerPage.UseVisualStyleBackColor = True
        Me.txtZip.Location = New System.Drawing.Point(538, 381)
        Me.txtZip.MaxLength = 10
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(60, 21)
        Me.txtZip.TabIndex = 58
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(538, 366)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 13)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "Zip:"
        Me.txtState.Location = New System.Drawing.Point(478, 381)
        Me.txtState.MaxLength = 2
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(54, 21)
        Me.txtState.TabIndex = 56
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(478, 366)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 13)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "State:"
        Me.txtCity.Location = New System.Drawing.Point(334, 381)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(138, 21)
        Me.txtCity.TabIndex = 54
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(334, 366)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "City:"
        Me.txtAddress2.Location = New System.Drawing.Point(334, 335)
        Me.txtAddress2.MaxLength = 70
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(264, 21)
        Me.txtAddress2.TabIndex = 52
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(334, 319)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(57, 13)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "Address 2:"
        Me.txtAddress1.Location = New System.Drawing.Point(334, 288)
        Me.txtAddress1.MaxLength = 70
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(264, 21)
        Me.txtAddress1.TabIndex = 50
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(334, 272)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(57, 13)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "Address 1:"
        Me.txtOfficeName.Location = New System.Drawing.Point(22, 429)
        Me.txtOfficeName.MaxLength = 50
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.Size = New System.Drawing.Size(264, 21)
        Me.txtOfficeName.TabIndex = 48
        Me.txtClerkName.Location = New System.Drawing.Point(22, 381)
        Me.txtClerkName.MaxLength = 50
        Me.txtClerkName.Name = "txtClerkName"
        Me.txtClerkName.Size = New System.Drawing.Size(264, 21)
        Me.txtClerkName.TabIndex = 46
        Me.txtCountySeat.Location = New System.Drawing.Point(148, 335)
        Me.txtCountySeat.MaxLength = 50
        Me.txtCountySeat.Name = "txtCountySeat"
        Me.txtCountySeat.Size = New System.Drawing.Size(138, 21)
        Me.txtCountySeat.TabIndex = 44
        Me.txtCountyName.Location = New System.Drawing.Point(22, 288)
        Me.txtCountyName.MaxLength = 50
        Me.txtCountyName.Name = "txtCountyName"
        Me.txtCountyName.Size = New System.Drawing.Size(264, 21)
        Me.txtCountyName.TabIndex = 40
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(22, 413)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 13)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "Office name:"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(22, 366)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(63, 13)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "Clerk name:"
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(145, 319)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "County seat:"
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(22, 272)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "County name:"
        Me.GroupBox2.Controls.Add(Me.chkShowDeptInTitle)
        Me.GroupBox2.Controls.Add(Me.chkAutoLogin)
        Me.GroupBox2.Controls.Add(Me.chkShowUserInTitle)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtResourcePath)
        Me.GroupBox2.Location = New System.Drawing.Point(322, 59)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 152)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Setup"
        Me.chkShowDeptInTitle.AutoSize = True
        Me.chkShowDeptInTitle.Location = New System.Drawing.Point(18, 115)
        Me.chkShowDeptInTitle.Name = "chkShowDeptInTitle"
        Me.chkShowDeptInTitle.Size = New System.Drawing.Size(164, 17)
        Me.chkShowDeptInTitle.TabIndex = 4
        Me.chkShowDeptInTitle.Text = "Show Department in Title Bar"
        Me.chkShowDeptInTitle.UseVisualStyleBackColor = True
        Me.chkAutoLogin.AutoSize = True
        Me.chkAutoLogin.Location = New System.Drawing.Point(18, 69)
        Me.chkAutoLogin.Name = "chkAutoLogin"
        Me.chkAutoLogin.Size = New System.Drawing.Size(96, 17)
        Me.chkAutoLogin.TabIndex = 2
        Me.chkAutoLogin.Text = "Use AutoLogin"
        Me.chkAutoLogin.UseVisualStyleBackColor = True
        Me.chkShowUserInTitle.AutoSize = True
        Me.chkShowUserInTitle.Location = New System.Drawing.Point(18, 92)
        Me.chkShowUserInTitle.Name = "chkShowUserInTitle"
        Me.chkShowUserInTitle.Size = New System.Drawing.Size(162, 17)
        Me.chkShowUserInTitle.TabIndex = 3
        Me.chkShowUserInTitle.Text = "Show User Name in Title Bar"
        Me.chkShowUserInTitle.UseVisualStyleBackColor = True
        Me.Label11.Location = New System.Drawing.Point(15, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 16)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Resource Path:"
        Me.txtResourcePath.Location = New System.Drawing.Point(18, 40)
        Me.txtResourcePath.Name = "txtResourcePath"
        Me.txtResourcePath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtResourcePath.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.txtResourcePath.Size = New System.Drawing.Size(262, 20)
        Me.txtResourcePath.TabIndex = 1
        Me.GroupBox1.Controls.Add(Me.spinMaxDocs)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 59)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 61)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Locate Options"
        Me.spinMaxDocs.EditValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.spinMaxDocs.Location = New System.Drawing.Point(190, 22)
        Me.spinMaxDocs.Name = "spinMaxDocs"
        Me.spinMaxDocs.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spinMaxDocs.Properties.MaxValue = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.spinMaxDocs.Properties.MinValue = New Decimal(New Integer() {50, 0, 0, 0})
        Me.spinMaxDocs.Size = New System.Drawing.Size(82, 20)
        Me.spinMaxDocs.TabIndex = 1
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(159, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Max return records for searches:"
        Me.tpReceipting.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpReceipting.Appearance.PageClient.Options.UseFont = True
        Me.tpReceipting.AutoScroll = True
        Me.tpReceipting.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpReceipting.Controls.Add(Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts)
        Me.tpReceipting.Controls.Add(Me.CheckBoxAllowPrivateFeeItems)
        Me.tpReceipting.Controls.Add(Me.GroupBox16)
        Me.tpReceipting.Controls.Add(Me.ReceivedStampTextBox)
        Me.tpReceipting.Controls.Add(Me.TestButton)
        Me.tpReceipting.Controls.Add(Me.Label76)
        Me.tpReceipting.Controls.Add(Me.GroupBox15)
        Me.tpReceipting.Controls.Add(Me.ReceiptEndorsementTextBox)
        Me.tpReceipting.Controls.Add(Me.Label119)
        Me.tpReceipting.Controls.Add(Me.cboDateTimeDefaults)
        Me.tpReceipting.Controls.Add(Me.Label110)
        Me.tpReceipting.Controls.Add(Me.ReceiptApplyNextTrackingNumberCheckBox)
        Me.tpReceipting.Controls.Add(Me.chkTrackSuspendedReceipts)
        Me.tpReceipting.Controls.Add(Me.txtNextAvailableTrackingNumber)
        Me.tpReceipting.Controls.Add(Me.Label102)
        Me.tpReceipting.Controls.Add(Me.ReceiptApplyNextPoaNumberCheckBox)
        Me.tpReceipting.Controls.Add(Me.ReceiptApplyNextReceiptNumberCheckBox)
        Me.tpReceipting.Controls.Add(Me.OptionHeader8)
        Me.tpReceipting.Controls.Add(Me.txtRecTimeOffset)
        Me.tpReceipting.Controls.Add(Me.Label2)
        Me.tpReceipting.Controls.Add(Me.cboPayOrderInstrument)
        Me.tpReceipting.Controls.Add(Me.Label81)
        Me.tpReceipting.Controls.Add(Me.txtNextAvailPOANumber)
        Me.tpReceipting.Controls.Add(Me.chkPOASequence)
        Me.tpReceipting.Controls.Add(Me.Label53)
        Me.tpReceipting.Controls.Add(Me.GroupBox9)
        Me.tpReceipting.Controls.Add(Me.GroupBox8)
        Me.tpReceipting.Controls.Add(Me.Label51)
        Me.tpReceipting.Controls.Add(Me.txtNextAvailReceiptNumber)
        Me.tpReceipting.Controls.Add(Me.Label4)
        Me.tpReceipting.Controls.Add(Me.txtReceiptSessionTimeout)
        Me.tpReceipting.Controls.Add(Me.Label1)
        Me.tpReceipting.Controls.Add(Me.chkReceiptSessionTimeout)
        Me.tpReceipting.Name = "tpReceipting"
        Me.tpReceipting.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tpReceipting.Size = New System.Drawing.Size(676, 389)
        Me.tpReceipting.Tag = "GradientNavigationButton3"
        Me.tpReceipting.Text = "Receipting"
        Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts.AutoSize = True
        Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts.Location = New System.Drawing.Point(22, 389)
        Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts.Name = "CheckBoxShowFeeItemDetailOnBuiltInReceipts"
        Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts.Size = New System.Drawing.Size(275, 17)
        Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts.TabIndex = 11
        Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts.Text = "Show Fee Item Detail on Continuous/Letter Receipts"
        Me.CheckBoxShowFeeItemDetailOnBuiltInReceipts.UseVisualStyleBackColor = True
        Me.CheckBoxAllowPrivateFeeItems.AutoSize = True
        Me.CheckBoxAllowPrivateFeeItems.Location = New System.Drawing.Point(22, 368)
        Me.CheckBoxAllowPrivateFeeItems.Name = "CheckBoxAllowPrivateFeeItems"
        Me.CheckBoxAllowPrivateFeeItems.Size = New System.Drawing.Size(136, 17)
        Me.CheckBoxAllowPrivateFeeItems.TabIndex = 10
        Me.CheckBoxAllowPrivateFeeItems.Text = "Allow Private Fee Items"
        Me.CheckBoxAllowPrivateFeeItems.UseVisualStyleBackColor = True
        Me.GroupBox16.Controls.Add(Me.Label60)
        Me.GroupBox16.Controls.Add(Me.Label61)
        Me.GroupBox16.Controls.Add(Me.Label62)
        Me.GroupBox16.Controls.Add(Me.Label63)
        Me.GroupBox16.Controls.Add(Me.Label66)
        Me.GroupBox16.Controls.Add(Me.Label68)
        Me.GroupBox16.Controls.Add(Me.Label71)
        Me.GroupBox16.Controls.Add(Me.Label75)
        Me.GroupBox16.Location = New System.Drawing.Point(310, 502)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(315, 65)
        Me.GroupBox16.TabIndex = 20
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Received Stamp Tags"
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(170, 39)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(60, 13)
        Me.Label60.TabIndex = 6
        Me.Label60.Text = "Long Time:"
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(238, 39)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(58, 13)
        Me.Label61.TabIndex = 7
        Me.Label61.Text = "[long_time]"
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(170, 20)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(61, 13)
        Me.Label62.TabIndex = 2
        Me.Label62.Text = "Short Time:"
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(238, 20)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(61, 13)
        Me.Label63.TabIndex = 3
        Me.Label63.Text = "[short_time]"
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(14, 39)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(60, 13)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = "Long Date:"
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(102, 39)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(60, 13)
        Me.Label68.TabIndex = 5
        Me.Label68.Text = "[long_date]"
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(14, 20)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(61, 13)
        Me.Label71.TabIndex = 0
        Me.Label71.Text = "Short Date:"
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(102, 20)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(63, 13)
        Me.Label75.TabIndex = 1
        Me.Label75.Text = "[short_date]"
        Me.ReceivedStampTextBox.AcceptsReturn = True
        Me.ReceivedStampTextBox.Location = New System.Drawing.Point(22, 518)
        Me.ReceivedStampTextBox.Multiline = True
        Me.ReceivedStampTextBox.Name = "ReceivedStampTextBox"
        Me.ReceivedStampTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReceivedStampTextBox.Size = New System.Drawing.Size(266, 49)
        Me.ReceivedStampTextBox.TabIndex = 13
        Me.ReceivedStampTextBox.Text = "Received on [short_date] at [short_time]"
        Me.TestButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TestButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TestButton.Location = New System.Drawing.Point(-2336, 17590)
        Me.TestButton.Name = "TestButton"
        Me.TestButton.Size = New System.Drawing.Size(75, 23)
        Me.TestButton.TabIndex = 484
        Me.TestButton.Text = "Test"
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(21, 501)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(143, 13)
        Me.Label76.TabIndex = 495
        Me.Label76.Text = "Received Date/Time Stamp:"
        Me.GroupBox15.Controls.Add(Me.Label128)
        Me.GroupBox15.Controls.Add(Me.Label129)
        Me.GroupBox15.Controls.Add(Me.Label130)
        Me.GroupBox15.Controls.Add(Me.Label131)
        Me.GroupBox15.Controls.Add(Me.Label132)
        Me.GroupBox15.Controls.Add(Me.Label133)
        Me.GroupBox15.Controls.Add(Me.Label126)
        Me.GroupBox15.Controls.Add(Me.Label127)
        Me.GroupBox15.Controls.Add(Me.Label124)
        Me.GroupBox15.Controls.Add(Me.Label125)
        Me.GroupBox15.Controls.Add(Me.Label123)
        Me.GroupBox15.Controls.Add(Me.Label122)
        Me.GroupBox15.Location = New System.Drawing.Point(310, 410)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(315, 82)
        Me.GroupBox15.TabIndex = 19
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Endorsement Tags"
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(170, 58)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(69, 13)
        Me.Label128.TabIndex = 0
        Me.Label128.Text = "Office Name:"
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(238, 58)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(39, 13)
        Me.Label129.TabIndex = 1
        Me.Label129.Text = "[office]"
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(170, 39)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(65, 13)
        Me.Label130.TabIndex = 8
        Me.Label130.Text = "Clerk Name:"
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(238, 39)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(36, 13)
        Me.Label131.TabIndex = 9
        Me.Label131.Text = "[clerk]"
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(170, 20)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(68, 13)
        Me.Label132.TabIndex = 4
        Me.Label132.Text = "County Seat:"
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(238, 20)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(71, 13)
        Me.Label133.TabIndex = 5
        Me.Label133.Text = "[county_seat]"
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(14, 58)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(74, 13)
        Me.Label126.TabIndex = 10
        Me.Label126.Text = "County Name:"
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(102, 58)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(45, 13)
        Me.Label127.TabIndex = 11
        Me.Label127.Text = "[county]"
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(14, 39)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(73, 13)
        Me.Label124.TabIndex = 6
        Me.Label124.Text = "Receipt Date:"
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(102, 39)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(49, 13)
        Me.Label125.TabIndex = 7
        Me.Label125.Text = "[recdate]"
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(14, 20)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(87, 13)
        Me.Label123.TabIndex = 0
        Me.Label123.Text = "Receipt Number:"
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(102, 20)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(48, 13)
        Me.Label122.TabIndex = 3
        Me.Label122.Text = "[recnum]"
        Me.ReceiptEndorsementTextBox.AcceptsReturn = True
        Me.ReceiptEndorsementTextBox.Location = New System.Drawing.Point(21, 430)
        Me.ReceiptEndorsementTextBox.Multiline = True
        Me.ReceiptEndorsementTextBox.Name = "ReceiptEndorsementTextBox"
        Me.ReceiptEndorsementTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReceiptEndorsementTextBox.Size = New System.Drawing.Size(266, 66)
        Me.ReceiptEndorsementTextBox.TabIndex = 12
        Me.ReceiptEndorsementTextBox.Text = "#[recnum] For Dep Only Co Recorder"
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(21, 413)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(106, 13)
        Me.Label119.TabIndex = 477
        Me.Label119.Text = "Check Endorsement:"
        Me.cboDateTimeDefaults.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateTimeDefaults.FormattingEnabled = True
        Me.cboDateTimeDefaults.Location = New System.Drawing.Point(310, 362)
        Me.cboDateTimeDefaults.Name = "cboDateTimeDefaults"
        Me.cboDateTimeDefaults.Size = New System.Drawing.Size(266, 21)
        Me.cboDateTimeDefaults.TabIndex = 18
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(310, 345)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(137, 13)
        Me.Label110.TabIndex = 476
        Me.Label110.Text = "Default Date/Time Options:"
        Me.ReceiptApplyNextTrackingNumberCheckBox.AutoSize = True
        Me.ReceiptApplyNextTrackingNumberCheckBox.Location = New System.Drawing.Point(200, 345)
        Me.ReceiptApplyNextTrackingNumberCheckBox.Name = "ReceiptApplyNextTrackingNumberCheckBox"
        Me.ReceiptApplyNextTrackingNumberCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.ReceiptApplyNextTrackingNumberCheckBox.TabIndex = 9
        Me.ReceiptApplyNextTrackingNumberCheckBox.Text = "Apply Number"
        Me.ReceiptApplyNextTrackingNumberCheckBox.UseVisualStyleBackColor = True
        Me.chkTrackSuspendedReceipts.AutoSize = True
        Me.chkTrackSuspendedReceipts.Location = New System.Drawing.Point(24, 275)
        Me.chkTrackSuspendedReceipts.Name = "chkTrackSuspendedReceipts"
        Me.chkTrackSuspendedReceipts.Size = New System.Drawing.Size(234, 17)
        Me.chkTrackSuspendedReceipts.TabIndex = 7
        Me.chkTrackSuspendedReceipts.Text = "Use tracking number for suspended receipts"
        Me.chkTrackSuspendedReceipts.UseVisualStyleBackColor = True
        Me.txtNextAvailableTrackingNumber.Location = New System.Drawing.Point(22, 316)
        Me.txtNextAvailableTrackingNumber.Name = "txtNextAvailableTrackingNumber"
        Me.txtNextAvailableTrackingNumber.Size = New System.Drawing.Size(266, 21)
        Me.txtNextAvailableTrackingNumber.TabIndex = 8
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(22, 300)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(156, 13)
        Me.Label102.TabIndex = 26
        Me.Label102.Text = "Next available tracking number:"
        Me.ReceiptApplyNextPoaNumberCheckBox.AutoSize = True
        Me.ReceiptApplyNextPoaNumberCheckBox.Location = New System.Drawing.Point(200, 250)
        Me.ReceiptApplyNextPoaNumberCheckBox.Name = "ReceiptApplyNextPoaNumberCheckBox"
        Me.ReceiptApplyNextPoaNumberCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.ReceiptApplyNextPoaNumberCheckBox.TabIndex = 6
        Me.ReceiptApplyNextPoaNumberCheckBox.Text = "Apply Number"
        Me.ReceiptApplyNextPoaNumberCheckBox.UseVisualStyleBackColor = True
        Me.ReceiptApplyNextReceiptNumberCheckBox.AutoSize = True
        Me.ReceiptApplyNextReceiptNumberCheckBox.Location = New System.Drawing.Point(200, 156)
        Me.ReceiptApplyNextReceiptNumberCheckBox.Name = "ReceiptApplyNextReceiptNumberCheckBox"
        Me.ReceiptApplyNextReceiptNumberCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.ReceiptApplyNextReceiptNumberCheckBox.TabIndex = 3
        Me.ReceiptApplyNextReceiptNumberCheckBox.Text = "Apply Number"
        Me.ReceiptApplyNextReceiptNumberCheckBox.UseVisualStyleBackColor = True
        Me.OptionHeader8.Caption = "Receipting options"
        Me.OptionHeader8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader8.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader8.Name = "OptionHeader8"
        Me.OptionHeader8.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader8.TabIndex = 79
        Me.txtRecTimeOffset.Location = New System.Drawing.Point(597, 272)
        Me.txtRecTimeOffset.Name = "txtRecTimeOffset"
        Me.txtRecTimeOffset.Size = New System.Drawing.Size(28, 21)
        Me.txtRecTimeOffset.TabIndex = 16
        Me.txtRecTimeOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(310, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(274, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Offset record time on receipt items by this many seconds:"
        Me.cboPayOrderInstrument.FormattingEnabled = True
        Me.cboPayOrderInstrument.Location = New System.Drawing.Point(310, 316)
        Me.cboPayOrderInstrument.Name = "cboPayOrderInstrument"
        Me.cboPayOrderInstrument.Size = New System.Drawing.Size(266, 21)
        Me.cboPayOrderInstrument.TabIndex = 17
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(310, 300)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(131, 13)
        Me.Label81.TabIndex = 34
        Me.Label81.Text = "Pay Order instrument type:"
        Me.txtNextAvailPOANumber.Location = New System.Drawing.Point(21, 223)
        Me.txtNextAvailPOANumber.Name = "txtNextAvailPOANumber"
        Me.txtNextAvailPOANumber.Size = New System.Drawing.Size(266, 21)
        Me.txtNextAvailPOANumber.TabIndex = 5
        Me.chkPOASequence.AutoSize = True
        Me.chkPOASequence.Location = New System.Drawing.Point(24, 183)
        Me.chkPOASequence.Name = "chkPOASequence"
        Me.chkPOASequence.Size = New System.Drawing.Size(228, 17)
        Me.chkPOASequence.TabIndex = 4
        Me.chkPOASequence.Text = "Use a different sequence for POA numbers"
        Me.chkPOASequence.UseVisualStyleBackColor = True
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(21, 207)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(140, 13)
        Me.Label53.TabIndex = 23
        Me.Label53.Text = "Next available POA number:"
        Me.GroupBox9.Controls.Add(Me.txtIndexedPages)
        Me.GroupBox9.Controls.Add(Me.Label52)
        Me.GroupBox9.Controls.Add(Me.cboInstrumentType)
        Me.GroupBox9.Controls.Add(Me.radChange)
        Me.GroupBox9.Controls.Add(Me.radDelete)
        Me.GroupBox9.Location = New System.Drawing.Point(310, 74)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(315, 115)
        Me.GroupBox9.TabIndex = 14
        Me.GroupBox9.TabStop = False
        Me.txtIndexedPages.Location = New System.Drawing.Point(210, 90)
        Me.txtIndexedPages.Name = "txtIndexedPages"
        Me.txtIndexedPages.Size = New System.Drawing.Size(36, 21)
        Me.txtIndexedPages.TabIndex = 4
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(44, 93)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(160, 13)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "Set number of indexed pages to:"
        Me.cboInstrumentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInstrumentType.FormattingEnabled = True
        Me.cboInstrumentType.Location = New System.Drawing.Point(45, 62)
        Me.cboInstrumentType.Name = "cboInstrumentType"
        Me.cboInstrumentType.Size = New System.Drawing.Size(194, 21)
        Me.cboInstrumentType.TabIndex = 2
        Me.radChange.AutoSize = True
        Me.radChange.Location = New System.Drawing.Point(18, 40)
        Me.radChange.Name = "radChange"
        Me.radChange.Size = New System.Drawing.Size(233, 17)
        Me.radChange.TabIndex = 1
        Me.radChange.TabStop = True
        Me.radChange.Text = "Remove indexing and change instrument to:"
        Me.radChange.UseVisualStyleBackColor = True
        Me.radDelete.AutoSize = True
        Me.radDelete.Location = New System.Drawing.Point(18, 17)
        Me.radDelete.Name = "radDelete"
        Me.radDelete.Size = New System.Drawing.Size(183, 17)
        Me.radDelete.TabIndex = 0
        Me.radDelete.TabStop = True
        Me.radDelete.Text = "Delete the associated documents"
        Me.radDelete.UseVisualStyleBackColor = True
        Me.GroupBox8.Controls.Add(Me.radAlways)
        Me.GroupBox8.Controls.Add(Me.radPrompt)
        Me.GroupBox8.Location = New System.Drawing.Point(310, 193)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(315, 66)
        Me.GroupBox8.TabIndex = 15
        Me.GroupBox8.TabStop = False
        Me.radAlways.AutoSize = True
        Me.radAlways.Location = New System.Drawing.Point(18, 39)
        Me.radAlways.Name = "radAlways"
        Me.radAlways.Size = New System.Drawing.Size(179, 17)
        Me.radAlways.TabIndex = 1
        Me.radAlways.TabStop = True
        Me.radAlways.Text = "Always perform the above action"
        Me.radAlways.UseVisualStyleBackColor = True
        Me.radPrompt.AutoSize = True
        Me.radPrompt.Location = New System.Drawing.Point(18, 16)
        Me.radPrompt.Name = "radPrompt"
        Me.radPrompt.Size = New System.Drawing.Size(267, 17)
        Me.radPrompt.TabIndex = 0
        Me.radPrompt.TabStop = True
        Me.radPrompt.Text = "Prompt the user before performing the above action"
        Me.radPrompt.UseVisualStyleBackColor = True
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(310, 61)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(188, 13)
        Me.Label51.TabIndex = 29
        Me.Label51.Text = "When an item is voided from a receipt:"
        Me.txtNextAvailReceiptNumber.Location = New System.Drawing.Point(21, 129)
        Me.txtNextAvailReceiptNumber.Name = "txtNextAvailReceiptNumber"
        Me.txtNextAvailReceiptNumber.Size = New System.Drawing.Size(266, 21)
        Me.txtNextAvailReceiptNumber.TabIndex = 2
        Me.Label4.AutoSize = True
End Sub

End Class
End Namespace
