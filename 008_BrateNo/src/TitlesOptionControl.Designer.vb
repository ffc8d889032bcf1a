Namespace BrateNo
Partial Class TitlesOptionControl
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CreateTermOnReleaseCheckBox = New System.Windows.Forms.CheckBox()
        Me.TerminationDocTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.TitlesReturnSameAsComboBox = New System.Windows.Forms.ComboBox()
        Me.TitlesCreateDocForDirectIndexCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequirePriorTitleNumberCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireMakeCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireIssueDateCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesOwnerToSellerCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesPrintReceiptCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesSameAsOwnerCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesPriorStateComboBox = New System.Windows.Forms.ComboBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.TitlesFtpOptionGroupBox = New System.Windows.Forms.GroupBox()
        Me.TitlesFTPServerText = New System.Windows.Forms.TextBox()
        Me.TitlesExportFTPTest = New System.Windows.Forms.LinkLabel()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.TitlesFTPPasswordText = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.TitlesFTPUsernameText = New System.Windows.Forms.TextBox()
        Me.TitlesFTPDirectoryText = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.TitlesExportFileRadioButton = New System.Windows.Forms.RadioButton()
        Me.TitlesExportFtpRadioButton = New System.Windows.Forms.RadioButton()
        Me.TitlesWarnTransferOdometerCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesAllowFuturePurchaseCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesWarnHINUnder12CheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesApplyNextNumberCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireOdometerReadingCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireVehicleYearCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesLienHolderAsDebtorCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesPrintLabelsForOldTitlesCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesWarnPurchaseDateMonthsTextBox = New System.Windows.Forms.TextBox()
        Me.TitlesWarnOldPurchaseDateCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.TitlesRequirePurchaseDateCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireVinCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireVesselLengthCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireSellerNameCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireBodyTypeCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireUsedPriorStateCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesRequireOdometerFlagCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionHeader26 = New BrateNo.OptionHeader()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.TitlesLienLine4FormatText = New System.Windows.Forms.TextBox()
        Me.TitlesIndexPriorTitleCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesIndexLienDocumentCheckBox = New System.Windows.Forms.CheckBox()
        Me.TitlesAutoReleaseLiensCheckbox = New System.Windows.Forms.CheckBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.TitlesLienLine3FormatText = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.TitlesLienLine2FormatText = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.TitlesLienLine1FormatText = New System.Windows.Forms.TextBox()
        Me.OptionHeader24 = New BrateNo.OptionHeader()
        Me.TitlesDefaultPagesText = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.TitlesRecordSalesTaxCheckbox = New System.Windows.Forms.CheckBox()
        Me.TitlesRecordSellerCheckbox = New System.Windows.Forms.CheckBox()
        Me.OptionHeader23 = New BrateNo.OptionHeader()
        Me.OptionHeader22 = New BrateNo.OptionHeader()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.TitlesAutoNumberFormatText = New System.Windows.Forms.TextBox()
        Me.OptionHeader21 = New BrateNo.OptionHeader()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TitlesNextAvailableNumberText = New System.Windows.Forms.TextBox()
        Me.TitleCopiesText = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.TitlesCashDrawerCombo = New System.Windows.Forms.ComboBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.TitlesLienDepartmentCombo = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TitleGrantorName = New System.Windows.Forms.TextBox()
        Me.TitleLienDocTypeCombo = New System.Windows.Forms.ComboBox()
        Me.TitleDocTypeCombo = New System.Windows.Forms.ComboBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.OptionHeader20 = New BrateNo.OptionHeader()
        Me.TitlesTitleDepartmentCombo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxRequireVessel = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRequireHull = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRequirePropulsion = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRequireOwnerName = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRequireFactoryPrice = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRequireOwnerAddress = New System.Windows.Forms.CheckBox()
        Me.CheckBoxRequireFourDigitYear = New System.Windows.Forms.CheckBox()
        Me.TitlesFtpOptionGroupBox.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'CreateTermOnReleaseCheckBox
        '
        Me.CreateTermOnReleaseCheckBox.AutoSize = True
        Me.CreateTermOnReleaseCheckBox.Location = New System.Drawing.Point(385, 189)
        Me.CreateTermOnReleaseCheckBox.Name = "CreateTermOnReleaseCheckBox"
        Me.CreateTermOnReleaseCheckBox.Size = New System.Drawing.Size(209, 17)
        Me.CreateTermOnReleaseCheckBox.TabIndex = 12
        Me.CreateTermOnReleaseCheckBox.Text = "Create Termination Upon Lien Release"
        Me.CreateTermOnReleaseCheckBox.UseVisualStyleBackColor = True
        '
        'TerminationDocTypeComboBox
        '
        Me.TerminationDocTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TerminationDocTypeComboBox.FormattingEnabled = True
        Me.TerminationDocTypeComboBox.Location = New System.Drawing.Point(167, 187)
        Me.TerminationDocTypeComboBox.Name = "TerminationDocTypeComboBox"
        Me.TerminationDocTypeComboBox.Size = New System.Drawing.Size(205, 21)
        Me.TerminationDocTypeComboBox.TabIndex = 10
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(17, 190)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(138, 13)
        Me.Label153.TabIndex = 551
        Me.Label153.Text = "Termination document type:"
        '
        'TitlesReturnSameAsComboBox
        '
        Me.TitlesReturnSameAsComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TitlesReturnSameAsComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TitlesReturnSameAsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitlesReturnSameAsComboBox.DropDownWidth = 200
        Me.TitlesReturnSameAsComboBox.FormattingEnabled = True
        Me.TitlesReturnSameAsComboBox.Items.AddRange(New Object() {"Owner", "First lien holder"})
        Me.TitlesReturnSameAsComboBox.Location = New System.Drawing.Point(179, 288)
        Me.TitlesReturnSameAsComboBox.MaxLength = 40
        Me.TitlesReturnSameAsComboBox.Name = "TitlesReturnSameAsComboBox"
        Me.TitlesReturnSameAsComboBox.Size = New System.Drawing.Size(105, 21)
        Me.TitlesReturnSameAsComboBox.TabIndex = 22
        '
        'TitlesCreateDocForDirectIndexCheckBox
        '
        Me.TitlesCreateDocForDirectIndexCheckBox.AutoSize = True
        Me.TitlesCreateDocForDirectIndexCheckBox.Location = New System.Drawing.Point(335, 292)
        Me.TitlesCreateDocForDirectIndexCheckBox.Name = "TitlesCreateDocForDirectIndexCheckBox"
        Me.TitlesCreateDocForDirectIndexCheckBox.Size = New System.Drawing.Size(235, 17)
        Me.TitlesCreateDocForDirectIndexCheckBox.TabIndex = 30
        Me.TitlesCreateDocForDirectIndexCheckBox.Text = "Create Document when Direct Indexing Title"
        Me.TitlesCreateDocForDirectIndexCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequirePriorTitleNumberCheckBox
        '
        Me.TitlesRequirePriorTitleNumberCheckBox.AutoSize = True
        Me.TitlesRequirePriorTitleNumberCheckBox.Location = New System.Drawing.Point(408, 1155)
        Me.TitlesRequirePriorTitleNumberCheckBox.Name = "TitlesRequirePriorTitleNumberCheckBox"
        Me.TitlesRequirePriorTitleNumberCheckBox.Size = New System.Drawing.Size(150, 17)
        Me.TitlesRequirePriorTitleNumberCheckBox.TabIndex = 516
        Me.TitlesRequirePriorTitleNumberCheckBox.Text = "Require Prior Title Number"
        Me.TitlesRequirePriorTitleNumberCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireMakeCheckBox
        '
        Me.TitlesRequireMakeCheckBox.AutoSize = True
        Me.TitlesRequireMakeCheckBox.Location = New System.Drawing.Point(246, 1154)
        Me.TitlesRequireMakeCheckBox.Name = "TitlesRequireMakeCheckBox"
        Me.TitlesRequireMakeCheckBox.Size = New System.Drawing.Size(93, 17)
        Me.TitlesRequireMakeCheckBox.TabIndex = 511
        Me.TitlesRequireMakeCheckBox.Text = "Require Make"
        Me.TitlesRequireMakeCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireIssueDateCheckBox
        '
        Me.TitlesRequireIssueDateCheckBox.AutoSize = True
        Me.TitlesRequireIssueDateCheckBox.Location = New System.Drawing.Point(20, 1111)
        Me.TitlesRequireIssueDateCheckBox.Name = "TitlesRequireIssueDateCheckBox"
        Me.TitlesRequireIssueDateCheckBox.Size = New System.Drawing.Size(117, 17)
        Me.TitlesRequireIssueDateCheckBox.TabIndex = 502
        Me.TitlesRequireIssueDateCheckBox.Text = "Require Issue Date"
        Me.TitlesRequireIssueDateCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesOwnerToSellerCheckBox
        '
        Me.TitlesOwnerToSellerCheckBox.AutoSize = True
        Me.TitlesOwnerToSellerCheckBox.Location = New System.Drawing.Point(20, 315)
        Me.TitlesOwnerToSellerCheckBox.Name = "TitlesOwnerToSellerCheckBox"
        Me.TitlesOwnerToSellerCheckBox.Size = New System.Drawing.Size(259, 17)
        Me.TitlesOwnerToSellerCheckBox.TabIndex = 24
        Me.TitlesOwnerToSellerCheckBox.Text = "Copy Owner as the Seller When Transferring Title"
        Me.TitlesOwnerToSellerCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesPrintReceiptCheckBox
        '
        Me.TitlesPrintReceiptCheckBox.AutoSize = True
        Me.TitlesPrintReceiptCheckBox.Location = New System.Drawing.Point(20, 426)
        Me.TitlesPrintReceiptCheckBox.Name = "TitlesPrintReceiptCheckBox"
        Me.TitlesPrintReceiptCheckBox.Size = New System.Drawing.Size(228, 17)
        Me.TitlesPrintReceiptCheckBox.TabIndex = 100
        Me.TitlesPrintReceiptCheckBox.Text = "Default print receipt upon creating new title"
        Me.TitlesPrintReceiptCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesSameAsOwnerCheckBox
        '
        Me.TitlesSameAsOwnerCheckBox.AutoSize = True
        Me.TitlesSameAsOwnerCheckBox.Location = New System.Drawing.Point(20, 292)
        Me.TitlesSameAsOwnerCheckBox.Name = "TitlesSameAsOwnerCheckBox"
        Me.TitlesSameAsOwnerCheckBox.Size = New System.Drawing.Size(158, 17)
        Me.TitlesSameAsOwnerCheckBox.TabIndex = 20
        Me.TitlesSameAsOwnerCheckBox.Text = "Default Return To Same as "
        Me.TitlesSameAsOwnerCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesPriorStateComboBox
        '
        Me.TitlesPriorStateComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.TitlesPriorStateComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.TitlesPriorStateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitlesPriorStateComboBox.FormattingEnabled = True
        Me.TitlesPriorStateComboBox.Location = New System.Drawing.Point(507, 345)
        Me.TitlesPriorStateComboBox.MaxLength = 2
        Me.TitlesPriorStateComboBox.Name = "TitlesPriorStateComboBox"
        Me.TitlesPriorStateComboBox.Size = New System.Drawing.Size(85, 21)
        Me.TitlesPriorStateComboBox.TabIndex = 34
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(332, 348)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(161, 13)
        Me.Label109.TabIndex = 550
        Me.Label109.Text = "Default Prior State on used titles:"
        '
        'TitlesFtpOptionGroupBox
        '
        Me.TitlesFtpOptionGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesFTPServerText)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesExportFTPTest)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.Label90)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesFTPPasswordText)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.Label93)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.Label91)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesFTPUsernameText)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.TitlesFTPDirectoryText)
        Me.TitlesFtpOptionGroupBox.Controls.Add(Me.Label92)
        Me.TitlesFtpOptionGroupBox.Location = New System.Drawing.Point(20, 843)
        Me.TitlesFtpOptionGroupBox.Name = "TitlesFtpOptionGroupBox"
        Me.TitlesFtpOptionGroupBox.Size = New System.Drawing.Size(323, 159)
        Me.TitlesFtpOptionGroupBox.TabIndex = 400
        Me.TitlesFtpOptionGroupBox.TabStop = False
        '
        'TitlesFTPServerText
        '
        Me.TitlesFTPServerText.Location = New System.Drawing.Point(98, 28)
        Me.TitlesFTPServerText.Name = "TitlesFTPServerText"
        Me.TitlesFTPServerText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesFTPServerText.TabIndex = 0
        '
        'TitlesExportFTPTest
        '
        Me.TitlesExportFTPTest.AutoSize = True
        Me.TitlesExportFTPTest.Location = New System.Drawing.Point(95, 137)
        Me.TitlesExportFTPTest.Name = "TitlesExportFTPTest"
        Me.TitlesExportFTPTest.Size = New System.Drawing.Size(84, 13)
        Me.TitlesExportFTPTest.TabIndex = 8
        Me.TitlesExportFTPTest.TabStop = True
        Me.TitlesExportFTPTest.Text = "Test connection"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(11, 31)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(64, 13)
        Me.Label90.TabIndex = 410
        Me.Label90.Text = "FTP Server:"
        '
        'TitlesFTPPasswordText
        '
        Me.TitlesFTPPasswordText.Location = New System.Drawing.Point(98, 106)
        Me.TitlesFTPPasswordText.Name = "TitlesFTPPasswordText"
        Me.TitlesFTPPasswordText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesFTPPasswordText.TabIndex = 6
        Me.TitlesFTPPasswordText.UseSystemPasswordChar = True
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(11, 109)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(56, 13)
        Me.Label93.TabIndex = 440
        Me.Label93.Text = "Password:"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(11, 57)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(65, 13)
        Me.Label91.TabIndex = 420
        Me.Label91.Text = "Export Path:"
        '
        'TitlesFTPUsernameText
        '
        Me.TitlesFTPUsernameText.Location = New System.Drawing.Point(98, 80)
        Me.TitlesFTPUsernameText.Name = "TitlesFTPUsernameText"
        Me.TitlesFTPUsernameText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesFTPUsernameText.TabIndex = 4
        '
        'TitlesFTPDirectoryText
        '
        Me.TitlesFTPDirectoryText.Location = New System.Drawing.Point(98, 54)
        Me.TitlesFTPDirectoryText.Name = "TitlesFTPDirectoryText"
        Me.TitlesFTPDirectoryText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesFTPDirectoryText.TabIndex = 2
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(11, 83)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(58, 13)
        Me.Label92.TabIndex = 430
        Me.Label92.Text = "Username:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label106)
        Me.Panel3.Controls.Add(Me.TitlesExportFileRadioButton)
        Me.Panel3.Controls.Add(Me.TitlesExportFtpRadioButton)
        Me.Panel3.Location = New System.Drawing.Point(349, 850)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(97, 82)
        Me.Panel3.TabIndex = 402
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(-1, 21)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(52, 13)
        Me.Label106.TabIndex = 472
        Me.Label106.Text = "Export to:"
        '
        'TitlesExportFileRadioButton
        '
        Me.TitlesExportFileRadioButton.AutoSize = True
        Me.TitlesExportFileRadioButton.Location = New System.Drawing.Point(17, 54)
        Me.TitlesExportFileRadioButton.Name = "TitlesExportFileRadioButton"
        Me.TitlesExportFileRadioButton.Size = New System.Drawing.Size(70, 17)
        Me.TitlesExportFileRadioButton.TabIndex = 2
        Me.TitlesExportFileRadioButton.Text = "Local File"
        Me.TitlesExportFileRadioButton.UseVisualStyleBackColor = True
        '
        'TitlesExportFtpRadioButton
        '
        Me.TitlesExportFtpRadioButton.AutoSize = True
        Me.TitlesExportFtpRadioButton.Checked = True
        Me.TitlesExportFtpRadioButton.Location = New System.Drawing.Point(17, 37)
        Me.TitlesExportFtpRadioButton.Name = "TitlesExportFtpRadioButton"
        Me.TitlesExportFtpRadioButton.Size = New System.Drawing.Size(45, 17)
        Me.TitlesExportFtpRadioButton.TabIndex = 0
        Me.TitlesExportFtpRadioButton.TabStop = True
        Me.TitlesExportFtpRadioButton.Text = "FTP"
        Me.TitlesExportFtpRadioButton.UseVisualStyleBackColor = True
        '
        'TitlesWarnTransferOdometerCheckBox
        '
        Me.TitlesWarnTransferOdometerCheckBox.AutoSize = True
        Me.TitlesWarnTransferOdometerCheckBox.Location = New System.Drawing.Point(19, 1200)
        Me.TitlesWarnTransferOdometerCheckBox.Name = "TitlesWarnTransferOdometerCheckBox"
        Me.TitlesWarnTransferOdometerCheckBox.Size = New System.Drawing.Size(307, 17)
        Me.TitlesWarnTransferOdometerCheckBox.TabIndex = 506
        Me.TitlesWarnTransferOdometerCheckBox.Text = "Warn if odometer reading on transfer is less than the original"
        Me.TitlesWarnTransferOdometerCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesAllowFuturePurchaseCheckBox
        '
        Me.TitlesAllowFuturePurchaseCheckBox.AutoSize = True
        Me.TitlesAllowFuturePurchaseCheckBox.Location = New System.Drawing.Point(335, 269)
        Me.TitlesAllowFuturePurchaseCheckBox.Name = "TitlesAllowFuturePurchaseCheckBox"
        Me.TitlesAllowFuturePurchaseCheckBox.Size = New System.Drawing.Size(115, 17)
        Me.TitlesAllowFuturePurchaseCheckBox.TabIndex = 28
        Me.TitlesAllowFuturePurchaseCheckBox.Text = "Allow Future Dates"
        Me.TitlesAllowFuturePurchaseCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesWarnHINUnder12CheckBox
        '
        Me.TitlesWarnHINUnder12CheckBox.AutoSize = True
        Me.TitlesWarnHINUnder12CheckBox.Location = New System.Drawing.Point(20, 1269)
        Me.TitlesWarnHINUnder12CheckBox.Name = "TitlesWarnHINUnder12CheckBox"
        Me.TitlesWarnHINUnder12CheckBox.Size = New System.Drawing.Size(205, 17)
        Me.TitlesWarnHINUnder12CheckBox.TabIndex = 518
        Me.TitlesWarnHINUnder12CheckBox.Text = "Warn if HIN is less than 12 characters"
        Me.TitlesWarnHINUnder12CheckBox.UseVisualStyleBackColor = True
        '
        'TitlesApplyNextNumberCheckBox
        '
        Me.TitlesApplyNextNumberCheckBox.AutoSize = True
        Me.TitlesApplyNextNumberCheckBox.Location = New System.Drawing.Point(366, 552)
        Me.TitlesApplyNextNumberCheckBox.Name = "TitlesApplyNextNumberCheckBox"
        Me.TitlesApplyNextNumberCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.TitlesApplyNextNumberCheckBox.TabIndex = 204
        Me.TitlesApplyNextNumberCheckBox.Text = "Apply Number"
        Me.TitlesApplyNextNumberCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireOdometerReadingCheckBox
        '
        Me.TitlesRequireOdometerReadingCheckBox.AutoSize = True
        Me.TitlesRequireOdometerReadingCheckBox.Location = New System.Drawing.Point(408, 1132)
        Me.TitlesRequireOdometerReadingCheckBox.Name = "TitlesRequireOdometerReadingCheckBox"
        Me.TitlesRequireOdometerReadingCheckBox.Size = New System.Drawing.Size(155, 17)
        Me.TitlesRequireOdometerReadingCheckBox.TabIndex = 515
        Me.TitlesRequireOdometerReadingCheckBox.Text = "Require Odometer Reading"
        Me.TitlesRequireOdometerReadingCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireVehicleYearCheckBox
        '
        Me.TitlesRequireVehicleYearCheckBox.AutoSize = True
        Me.TitlesRequireVehicleYearCheckBox.Location = New System.Drawing.Point(246, 1109)
        Me.TitlesRequireVehicleYearCheckBox.Name = "TitlesRequireVehicleYearCheckBox"
        Me.TitlesRequireVehicleYearCheckBox.Size = New System.Drawing.Size(126, 17)
        Me.TitlesRequireVehicleYearCheckBox.TabIndex = 509
        Me.TitlesRequireVehicleYearCheckBox.Text = "Require Vehicle Year"
        Me.TitlesRequireVehicleYearCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesLienHolderAsDebtorCheckBox
        '
        Me.TitlesLienHolderAsDebtorCheckBox.AutoSize = True
        Me.TitlesLienHolderAsDebtorCheckBox.Location = New System.Drawing.Point(20, 778)
        Me.TitlesLienHolderAsDebtorCheckBox.Name = "TitlesLienHolderAsDebtorCheckBox"
        Me.TitlesLienHolderAsDebtorCheckBox.Size = New System.Drawing.Size(167, 17)
        Me.TitlesLienHolderAsDebtorCheckBox.TabIndex = 312
        Me.TitlesLienHolderAsDebtorCheckBox.Text = "Record Lien Holder as Debtor"
        Me.TitlesLienHolderAsDebtorCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesPrintLabelsForOldTitlesCheckBox
        '
        Me.TitlesPrintLabelsForOldTitlesCheckBox.AutoSize = True
        Me.TitlesPrintLabelsForOldTitlesCheckBox.Location = New System.Drawing.Point(20, 449)
        Me.TitlesPrintLabelsForOldTitlesCheckBox.Name = "TitlesPrintLabelsForOldTitlesCheckBox"
        Me.TitlesPrintLabelsForOldTitlesCheckBox.Size = New System.Drawing.Size(229, 17)
        Me.TitlesPrintLabelsForOldTitlesCheckBox.TabIndex = 102
        Me.TitlesPrintLabelsForOldTitlesCheckBox.Text = "Print document labels upon saving old titles"
        Me.TitlesPrintLabelsForOldTitlesCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesWarnPurchaseDateMonthsTextBox
        '
        Me.TitlesWarnPurchaseDateMonthsTextBox.Enabled = False
        Me.TitlesWarnPurchaseDateMonthsTextBox.Location = New System.Drawing.Point(222, 1174)
        Me.TitlesWarnPurchaseDateMonthsTextBox.Name = "TitlesWarnPurchaseDateMonthsTextBox"
        Me.TitlesWarnPurchaseDateMonthsTextBox.Size = New System.Drawing.Size(26, 20)
        Me.TitlesWarnPurchaseDateMonthsTextBox.TabIndex = 505
        Me.TitlesWarnPurchaseDateMonthsTextBox.Text = "6"
        '
        'TitlesWarnOldPurchaseDateCheckBox
        '
        Me.TitlesWarnOldPurchaseDateCheckBox.AutoSize = True
        Me.TitlesWarnOldPurchaseDateCheckBox.Location = New System.Drawing.Point(19, 1177)
        Me.TitlesWarnOldPurchaseDateCheckBox.Name = "TitlesWarnOldPurchaseDateCheckBox"
        Me.TitlesWarnOldPurchaseDateCheckBox.Size = New System.Drawing.Size(194, 17)
        Me.TitlesWarnOldPurchaseDateCheckBox.TabIndex = 505
        Me.TitlesWarnOldPurchaseDateCheckBox.Text = "Warn if Purchase Date is older than"
        Me.TitlesWarnOldPurchaseDateCheckBox.UseVisualStyleBackColor = True
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(252, 1176)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(41, 13)
        Me.Label103.TabIndex = 540
        Me.Label103.Text = "months"
        '
        'TitlesRequirePurchaseDateCheckBox
        '
        Me.TitlesRequirePurchaseDateCheckBox.AutoSize = True
        Me.TitlesRequirePurchaseDateCheckBox.Location = New System.Drawing.Point(20, 1088)
        Me.TitlesRequirePurchaseDateCheckBox.Name = "TitlesRequirePurchaseDateCheckBox"
        Me.TitlesRequirePurchaseDateCheckBox.Size = New System.Drawing.Size(137, 17)
        Me.TitlesRequirePurchaseDateCheckBox.TabIndex = 501
        Me.TitlesRequirePurchaseDateCheckBox.Text = "Require Purchase Date"
        Me.TitlesRequirePurchaseDateCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireVinCheckBox
        '
        Me.TitlesRequireVinCheckBox.AutoSize = True
        Me.TitlesRequireVinCheckBox.Location = New System.Drawing.Point(408, 1109)
        Me.TitlesRequireVinCheckBox.Name = "TitlesRequireVinCheckBox"
        Me.TitlesRequireVinCheckBox.Size = New System.Drawing.Size(142, 17)
        Me.TitlesRequireVinCheckBox.TabIndex = 514
        Me.TitlesRequireVinCheckBox.Text = "Require VIN for Vehicles"
        Me.TitlesRequireVinCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireVesselLengthCheckBox
        '
        Me.TitlesRequireVesselLengthCheckBox.AutoSize = True
        Me.TitlesRequireVesselLengthCheckBox.Location = New System.Drawing.Point(20, 1246)
        Me.TitlesRequireVesselLengthCheckBox.Name = "TitlesRequireVesselLengthCheckBox"
        Me.TitlesRequireVesselLengthCheckBox.Size = New System.Drawing.Size(201, 17)
        Me.TitlesRequireVesselLengthCheckBox.TabIndex = 517
        Me.TitlesRequireVesselLengthCheckBox.Text = "Require Vessel Length for Watercraft"
        Me.TitlesRequireVesselLengthCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireSellerNameCheckBox
        '
        Me.TitlesRequireSellerNameCheckBox.AutoSize = True
        Me.TitlesRequireSellerNameCheckBox.Location = New System.Drawing.Point(19, 1154)
        Me.TitlesRequireSellerNameCheckBox.Name = "TitlesRequireSellerNameCheckBox"
        Me.TitlesRequireSellerNameCheckBox.Size = New System.Drawing.Size(123, 17)
        Me.TitlesRequireSellerNameCheckBox.TabIndex = 504
        Me.TitlesRequireSellerNameCheckBox.Text = "Require Seller Name"
        Me.TitlesRequireSellerNameCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireBodyTypeCheckBox
        '
        Me.TitlesRequireBodyTypeCheckBox.AutoSize = True
        Me.TitlesRequireBodyTypeCheckBox.Location = New System.Drawing.Point(408, 1065)
        Me.TitlesRequireBodyTypeCheckBox.Name = "TitlesRequireBodyTypeCheckBox"
        Me.TitlesRequireBodyTypeCheckBox.Size = New System.Drawing.Size(117, 17)
        Me.TitlesRequireBodyTypeCheckBox.TabIndex = 512
        Me.TitlesRequireBodyTypeCheckBox.Text = "Require Body Type"
        Me.TitlesRequireBodyTypeCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireUsedPriorStateCheckBox
        '
        Me.TitlesRequireUsedPriorStateCheckBox.AutoSize = True
        Me.TitlesRequireUsedPriorStateCheckBox.Checked = True
        Me.TitlesRequireUsedPriorStateCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TitlesRequireUsedPriorStateCheckBox.Location = New System.Drawing.Point(19, 1134)
        Me.TitlesRequireUsedPriorStateCheckBox.Name = "TitlesRequireUsedPriorStateCheckBox"
        Me.TitlesRequireUsedPriorStateCheckBox.Size = New System.Drawing.Size(200, 17)
        Me.TitlesRequireUsedPriorStateCheckBox.TabIndex = 503
        Me.TitlesRequireUsedPriorStateCheckBox.Text = "Require Prior State for Used Property"
        Me.TitlesRequireUsedPriorStateCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesRequireOdometerFlagCheckBox
        '
        Me.TitlesRequireOdometerFlagCheckBox.AutoSize = True
        Me.TitlesRequireOdometerFlagCheckBox.Checked = True
        Me.TitlesRequireOdometerFlagCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TitlesRequireOdometerFlagCheckBox.Location = New System.Drawing.Point(20, 1065)
        Me.TitlesRequireOdometerFlagCheckBox.Name = "TitlesRequireOdometerFlagCheckBox"
        Me.TitlesRequireOdometerFlagCheckBox.Size = New System.Drawing.Size(135, 17)
        Me.TitlesRequireOdometerFlagCheckBox.TabIndex = 500
        Me.TitlesRequireOdometerFlagCheckBox.Text = "Require Odometer Flag"
        Me.TitlesRequireOdometerFlagCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader26
        '
        Me.OptionHeader26.Caption = "Data Validation"
        Me.OptionHeader26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader26.Location = New System.Drawing.Point(9, 1008)
        Me.OptionHeader26.Name = "OptionHeader26"
        Me.OptionHeader26.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader26.TabIndex = 530
        Me.OptionHeader26.TabStop = False
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(17, 706)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(74, 13)
        Me.Label101.TabIndex = 529
        Me.Label101.Text = "Line 4 Format:"
        '
        'TitlesLienLine4FormatText
        '
        Me.TitlesLienLine4FormatText.Location = New System.Drawing.Point(154, 703)
        Me.TitlesLienLine4FormatText.Name = "TitlesLienLine4FormatText"
        Me.TitlesLienLine4FormatText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesLienLine4FormatText.TabIndex = 306
        '
        'TitlesIndexPriorTitleCheckBox
        '
        Me.TitlesIndexPriorTitleCheckBox.AutoSize = True
        Me.TitlesIndexPriorTitleCheckBox.Location = New System.Drawing.Point(20, 269)
        Me.TitlesIndexPriorTitleCheckBox.Name = "TitlesIndexPriorTitleCheckBox"
        Me.TitlesIndexPriorTitleCheckBox.Size = New System.Drawing.Size(231, 17)
        Me.TitlesIndexPriorTitleCheckBox.TabIndex = 18
        Me.TitlesIndexPriorTitleCheckBox.Text = "Relate Title Document to Prior Title Number"
        Me.TitlesIndexPriorTitleCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesIndexLienDocumentCheckBox
        '
        Me.TitlesIndexLienDocumentCheckBox.AutoSize = True
        Me.TitlesIndexLienDocumentCheckBox.Location = New System.Drawing.Point(20, 755)
        Me.TitlesIndexLienDocumentCheckBox.Name = "TitlesIndexLienDocumentCheckBox"
        Me.TitlesIndexLienDocumentCheckBox.Size = New System.Drawing.Size(207, 17)
        Me.TitlesIndexLienDocumentCheckBox.TabIndex = 310
        Me.TitlesIndexLienDocumentCheckBox.Text = "Relate lien document to title document"
        Me.TitlesIndexLienDocumentCheckBox.UseVisualStyleBackColor = True
        '
        'TitlesAutoReleaseLiensCheckbox
        '
        Me.TitlesAutoReleaseLiensCheckbox.AutoSize = True
        Me.TitlesAutoReleaseLiensCheckbox.Location = New System.Drawing.Point(20, 731)
        Me.TitlesAutoReleaseLiensCheckbox.Name = "TitlesAutoReleaseLiensCheckbox"
        Me.TitlesAutoReleaseLiensCheckbox.Size = New System.Drawing.Size(238, 17)
        Me.TitlesAutoReleaseLiensCheckbox.TabIndex = 308
        Me.TitlesAutoReleaseLiensCheckbox.Text = "Auto-release liens when releasing documents"
        Me.TitlesAutoReleaseLiensCheckbox.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(391, 628)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(132, 65)
        Me.Label98.TabIndex = 505
        Me.Label98.Text = "Available tags include: [docnumber] [recdate] [amount] [lienholder] [clerk]"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(17, 680)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(74, 13)
        Me.Label97.TabIndex = 522
        Me.Label97.Text = "Line 3 Format:"
        '
        'TitlesLienLine3FormatText
        '
        Me.TitlesLienLine3FormatText.Location = New System.Drawing.Point(154, 677)
        Me.TitlesLienLine3FormatText.Name = "TitlesLienLine3FormatText"
        Me.TitlesLienLine3FormatText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesLienLine3FormatText.TabIndex = 304
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(17, 654)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(74, 13)
        Me.Label96.TabIndex = 520
        Me.Label96.Text = "Line 2 Format:"
        '
        'TitlesLienLine2FormatText
        '
        Me.TitlesLienLine2FormatText.Location = New System.Drawing.Point(154, 651)
        Me.TitlesLienLine2FormatText.Name = "TitlesLienLine2FormatText"
        Me.TitlesLienLine2FormatText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesLienLine2FormatText.TabIndex = 302
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(17, 628)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(74, 13)
        Me.Label95.TabIndex = 518
        Me.Label95.Text = "Line 1 Format:"
        '
        'TitlesLienLine1FormatText
        '
        Me.TitlesLienLine1FormatText.Location = New System.Drawing.Point(154, 625)
        Me.TitlesLienLine1FormatText.Name = "TitlesLienLine1FormatText"
        Me.TitlesLienLine1FormatText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesLienLine1FormatText.TabIndex = 300
        '
        'OptionHeader24
        '
        Me.OptionHeader24.Caption = "Lien Options"
        Me.OptionHeader24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader24.Location = New System.Drawing.Point(9, 591)
        Me.OptionHeader24.Name = "OptionHeader24"
        Me.OptionHeader24.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader24.TabIndex = 517
        Me.OptionHeader24.TabStop = False
        '
        'TitlesDefaultPagesText
        '
        Me.TitlesDefaultPagesText.Location = New System.Drawing.Point(148, 346)
        Me.TitlesDefaultPagesText.Name = "TitlesDefaultPagesText"
        Me.TitlesDefaultPagesText.Size = New System.Drawing.Size(60, 20)
        Me.TitlesDefaultPagesText.TabIndex = 32
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(16, 348)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(126, 13)
        Me.Label94.TabIndex = 494
        Me.Label94.Text = "Default number of pages:"
        '
        'TitlesRecordSalesTaxCheckbox
        '
        Me.TitlesRecordSalesTaxCheckbox.AutoSize = True
        Me.TitlesRecordSalesTaxCheckbox.Location = New System.Drawing.Point(335, 246)
        Me.TitlesRecordSalesTaxCheckbox.Name = "TitlesRecordSalesTaxCheckbox"
        Me.TitlesRecordSalesTaxCheckbox.Size = New System.Drawing.Size(184, 17)
        Me.TitlesRecordSalesTaxCheckbox.TabIndex = 26
        Me.TitlesRecordSalesTaxCheckbox.Text = "Record Sales Tax as File Number"
        Me.TitlesRecordSalesTaxCheckbox.UseVisualStyleBackColor = True
        '
        'TitlesRecordSellerCheckbox
        '
        Me.TitlesRecordSellerCheckbox.AutoSize = True
        Me.TitlesRecordSellerCheckbox.Location = New System.Drawing.Point(20, 246)
        Me.TitlesRecordSellerCheckbox.Name = "TitlesRecordSellerCheckbox"
        Me.TitlesRecordSellerCheckbox.Size = New System.Drawing.Size(142, 17)
        Me.TitlesRecordSellerCheckbox.TabIndex = 16
        Me.TitlesRecordSellerCheckbox.Text = "Record Seller as Grantor"
        Me.TitlesRecordSellerCheckbox.UseVisualStyleBackColor = True
        '
        'OptionHeader23
        '
        Me.OptionHeader23.Caption = "State export options"
        Me.OptionHeader23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader23.Location = New System.Drawing.Point(9, 813)
        Me.OptionHeader23.Name = "OptionHeader23"
        Me.OptionHeader23.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader23.TabIndex = 527
        Me.OptionHeader23.TabStop = False
        '
        'OptionHeader22
        '
        Me.OptionHeader22.Caption = "Auto-numbering"
        Me.OptionHeader22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader22.Location = New System.Drawing.Point(9, 489)
        Me.OptionHeader22.Name = "OptionHeader22"
        Me.OptionHeader22.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader22.TabIndex = 511
        Me.OptionHeader22.TabStop = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(17, 526)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(102, 13)
        Me.Label63.TabIndex = 512
        Me.Label63.Text = "Auto-number format:"
        '
        'TitlesAutoNumberFormatText
        '
        Me.TitlesAutoNumberFormatText.Location = New System.Drawing.Point(154, 523)
        Me.TitlesAutoNumberFormatText.Name = "TitlesAutoNumberFormatText"
        Me.TitlesAutoNumberFormatText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesAutoNumberFormatText.TabIndex = 200
        '
        'OptionHeader21
        '
        Me.OptionHeader21.Caption = "Printing"
        Me.OptionHeader21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader21.Location = New System.Drawing.Point(9, 387)
        Me.OptionHeader21.Name = "OptionHeader21"
        Me.OptionHeader21.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader21.TabIndex = 506
        Me.OptionHeader21.TabStop = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(17, 552)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(115, 13)
        Me.Label64.TabIndex = 514
        Me.Label64.Text = "Next available number:"
        '
        'TitlesNextAvailableNumberText
        '
        Me.TitlesNextAvailableNumberText.Location = New System.Drawing.Point(154, 549)
        Me.TitlesNextAvailableNumberText.Name = "TitlesNextAvailableNumberText"
        Me.TitlesNextAvailableNumberText.Size = New System.Drawing.Size(205, 20)
        Me.TitlesNextAvailableNumberText.TabIndex = 202
        '
        'TitleCopiesText
        '
        Me.TitleCopiesText.Location = New System.Drawing.Point(434, 424)
        Me.TitleCopiesText.Name = "TitleCopiesText"
        Me.TitleCopiesText.Size = New System.Drawing.Size(85, 20)
        Me.TitleCopiesText.TabIndex = 104
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(297, 427)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(108, 13)
        Me.Label89.TabIndex = 510
        Me.Label89.Text = "Copies of title to print:"
        '
        'TitlesCashDrawerCombo
        '
        Me.TitlesCashDrawerCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitlesCashDrawerCombo.FormattingEnabled = True
        Me.TitlesCashDrawerCombo.Location = New System.Drawing.Point(167, 214)
        Me.TitlesCashDrawerCombo.Name = "TitlesCashDrawerCombo"
        Me.TitlesCashDrawerCombo.Size = New System.Drawing.Size(205, 21)
        Me.TitlesCashDrawerCombo.TabIndex = 14
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(17, 217)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(69, 13)
        Me.Label88.TabIndex = 490
        Me.Label88.Text = "Cash drawer:"
        '
        'TitlesLienDepartmentCombo
        '
        Me.TitlesLienDepartmentCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitlesLienDepartmentCombo.FormattingEnabled = True
        Me.TitlesLienDepartmentCombo.Location = New System.Drawing.Point(167, 133)
        Me.TitlesLienDepartmentCombo.Name = "TitlesLienDepartmentCombo"
        Me.TitlesLienDepartmentCombo.Size = New System.Drawing.Size(205, 21)
        Me.TitlesLienDepartmentCombo.TabIndex = 6
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(17, 136)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(86, 13)
        Me.Label75.TabIndex = 488
        Me.Label75.Text = "Lien department:"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(17, 56)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(86, 13)
        Me.Label71.TabIndex = 482
        Me.Label71.Text = "Title department:"
        '
        'TitleGrantorName
        '
        Me.TitleGrantorName.Location = New System.Drawing.Point(167, 107)
        Me.TitleGrantorName.Name = "TitleGrantorName"
        Me.TitleGrantorName.Size = New System.Drawing.Size(205, 20)
        Me.TitleGrantorName.TabIndex = 4
        '
        'TitleLienDocTypeCombo
        '
        Me.TitleLienDocTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitleLienDocTypeCombo.FormattingEnabled = True
        Me.TitleLienDocTypeCombo.Location = New System.Drawing.Point(167, 160)
        Me.TitleLienDocTypeCombo.Name = "TitleLienDocTypeCombo"
        Me.TitleLienDocTypeCombo.Size = New System.Drawing.Size(205, 21)
        Me.TitleLienDocTypeCombo.TabIndex = 8
        '
        'TitleDocTypeCombo
        '
        Me.TitleDocTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitleDocTypeCombo.FormattingEnabled = True
        Me.TitleDocTypeCombo.Location = New System.Drawing.Point(167, 80)
        Me.TitleDocTypeCombo.Name = "TitleDocTypeCombo"
        Me.TitleDocTypeCombo.Size = New System.Drawing.Size(205, 21)
        Me.TitleDocTypeCombo.TabIndex = 2
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(17, 110)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(95, 13)
        Me.Label68.TabIndex = 484
        Me.Label68.Text = "Title grantor name:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(17, 163)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(103, 13)
        Me.Label66.TabIndex = 486
        Me.Label66.Text = "Lien document type:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(16, 83)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(103, 13)
        Me.Label65.TabIndex = 480
        Me.Label65.Text = "Title document type:"
        '
        'OptionHeader20
        '
        Me.OptionHeader20.Caption = "Titles Options"
        Me.OptionHeader20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader20.Location = New System.Drawing.Point(9, 19)
        Me.OptionHeader20.Name = "OptionHeader20"
        Me.OptionHeader20.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader20.TabIndex = 479
        Me.OptionHeader20.TabStop = False
        '
        'TitlesTitleDepartmentCombo
        '
        Me.TitlesTitleDepartmentCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TitlesTitleDepartmentCombo.FormattingEnabled = True
        Me.TitlesTitleDepartmentCombo.Location = New System.Drawing.Point(167, 53)
        Me.TitlesTitleDepartmentCombo.Name = "TitlesTitleDepartmentCombo"
        Me.TitlesTitleDepartmentCombo.Size = New System.Drawing.Size(205, 21)
        Me.TitlesTitleDepartmentCombo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 1044)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 552
        Me.Label1.Text = "Regular Titles"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 1227)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 553
        Me.Label2.Text = "Watercraft Titles"
        '
        'CheckBoxRequireVessel
        '
        Me.CheckBoxRequireVessel.AutoSize = True
        Me.CheckBoxRequireVessel.Location = New System.Drawing.Point(246, 1246)
        Me.CheckBoxRequireVessel.Name = "CheckBoxRequireVessel"
        Me.CheckBoxRequireVessel.Size = New System.Drawing.Size(124, 17)
        Me.CheckBoxRequireVessel.TabIndex = 519
        Me.CheckBoxRequireVessel.Text = "Require Vessel Type"
        Me.CheckBoxRequireVessel.UseVisualStyleBackColor = True
        '
        'CheckBoxRequireHull
        '
        Me.CheckBoxRequireHull.AutoSize = True
        Me.CheckBoxRequireHull.Location = New System.Drawing.Point(246, 1269)
        Me.CheckBoxRequireHull.Name = "CheckBoxRequireHull"
        Me.CheckBoxRequireHull.Size = New System.Drawing.Size(111, 17)
        Me.CheckBoxRequireHull.TabIndex = 520
        Me.CheckBoxRequireHull.Text = "Require Hull Type"
        Me.CheckBoxRequireHull.UseVisualStyleBackColor = True
        '
        'CheckBoxRequirePropulsion
        '
        Me.CheckBoxRequirePropulsion.AutoSize = True
        Me.CheckBoxRequirePropulsion.Location = New System.Drawing.Point(408, 1246)
        Me.CheckBoxRequirePropulsion.Name = "CheckBoxRequirePropulsion"
        Me.CheckBoxRequirePropulsion.Size = New System.Drawing.Size(142, 17)
        Me.CheckBoxRequirePropulsion.TabIndex = 521
        Me.CheckBoxRequirePropulsion.Text = "Require Propulsion Type"
        Me.CheckBoxRequirePropulsion.UseVisualStyleBackColor = True
        '
        'CheckBoxRequireOwnerName
        '
        Me.CheckBoxRequireOwnerName.AutoSize = True
        Me.CheckBoxRequireOwnerName.Location = New System.Drawing.Point(246, 1065)
        Me.CheckBoxRequireOwnerName.Name = "CheckBoxRequireOwnerName"
        Me.CheckBoxRequireOwnerName.Size = New System.Drawing.Size(128, 17)
        Me.CheckBoxRequireOwnerName.TabIndex = 507
        Me.CheckBoxRequireOwnerName.Text = "Require Owner Name"
        Me.CheckBoxRequireOwnerName.UseVisualStyleBackColor = True
        '
        'CheckBoxRequireFactoryPrice
        '
        Me.CheckBoxRequireFactoryPrice.AutoSize = True
        Me.CheckBoxRequireFactoryPrice.Location = New System.Drawing.Point(408, 1087)
        Me.CheckBoxRequireFactoryPrice.Name = "CheckBoxRequireFactoryPrice"
        Me.CheckBoxRequireFactoryPrice.Size = New System.Drawing.Size(128, 17)
        Me.CheckBoxRequireFactoryPrice.TabIndex = 513
        Me.CheckBoxRequireFactoryPrice.Text = "Require Factory Price"
        Me.CheckBoxRequireFactoryPrice.UseVisualStyleBackColor = True
        '
        'CheckBoxRequireOwnerAddress
        '
        Me.CheckBoxRequireOwnerAddress.AutoSize = True
        Me.CheckBoxRequireOwnerAddress.Location = New System.Drawing.Point(246, 1086)
        Me.CheckBoxRequireOwnerAddress.Name = "CheckBoxRequireOwnerAddress"
        Me.CheckBoxRequireOwnerAddress.Size = New System.Drawing.Size(138, 17)
        Me.CheckBoxRequireOwnerAddress.TabIndex = 508
        Me.CheckBoxRequireOwnerAddress.Text = "Require Owner Address"
        Me.CheckBoxRequireOwnerAddress.UseVisualStyleBackColor = True
        '
        'CheckBoxRequireFourDigitYear
        '
        Me.CheckBoxRequireFourDigitYear.AutoSize = True
        Me.CheckBoxRequireFourDigitYear.Location = New System.Drawing.Point(246, 1132)
        Me.CheckBoxRequireFourDigitYear.Name = "CheckBoxRequireFourDigitYear"
        Me.CheckBoxRequireFourDigitYear.Size = New System.Drawing.Size(136, 17)
        Me.CheckBoxRequireFourDigitYear.TabIndex = 510
        Me.CheckBoxRequireFourDigitYear.Text = "Require Four Digit Year"
        Me.CheckBoxRequireFourDigitYear.UseVisualStyleBackColor = True
        '
        'TitlesOptionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.CheckBoxRequireFourDigitYear)
        Me.Controls.Add(Me.CheckBoxRequireOwnerAddress)
        Me.Controls.Add(Me.CheckBoxRequireFactoryPrice)
        Me.Controls.Add(Me.CheckBoxRequireOwnerName)
        Me.Controls.Add(Me.CheckBoxRequirePropulsion)
        Me.Controls.Add(Me.CheckBoxRequireHull)
        Me.Controls.Add(Me.CheckBoxRequireVessel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CreateTermOnReleaseCheckBox)
        Me.Controls.Add(Me.TerminationDocTypeComboBox)
        Me.Controls.Add(Me.Label153)
        Me.Controls.Add(Me.TitlesReturnSameAsComboBox)
        Me.Controls.Add(Me.TitlesCreateDocForDirectIndexCheckBox)
        Me.Controls.Add(Me.TitlesRequirePriorTitleNumberCheckBox)
        Me.Controls.Add(Me.TitlesRequireMakeCheckBox)
        Me.Controls.Add(Me.TitlesRequireIssueDateCheckBox)
        Me.Controls.Add(Me.TitlesOwnerToSellerCheckBox)
        Me.Controls.Add(Me.TitlesPrintReceiptCheckBox)
        Me.Controls.Add(Me.TitlesSameAsOwnerCheckBox)
        Me.Controls.Add(Me.TitlesPriorStateComboBox)
        Me.Controls.Add(Me.Label109)
        Me.Controls.Add(Me.TitlesFtpOptionGroupBox)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TitlesWarnTransferOdometerCheckBox)
        Me.Controls.Add(Me.TitlesAllowFuturePurchaseCheckBox)
        Me.Controls.Add(Me.TitlesWarnHINUnder12CheckBox)
        Me.Controls.Add(Me.TitlesApplyNextNumberCheckBox)
        Me.Controls.Add(Me.TitlesRequireOdometerReadingCheckBox)
        Me.Controls.Add(Me.TitlesRequireVehicleYearCheckBox)
        Me.Controls.Add(Me.TitlesLienHolderAsDebtorCheckBox)
        Me.Controls.Add(Me.TitlesPrintLabelsForOldTitlesCheckBox)
        Me.Controls.Add(Me.TitlesWarnPurchaseDateMonthsTextBox)
        Me.Controls.Add(Me.TitlesWarnOldPurchaseDateCheckBox)
        Me.Controls.Add(Me.Label103)
        Me.Controls.Add(Me.TitlesRequirePurchaseDateCheckBox)
        Me.Controls.Add(Me.TitlesRequireVinCheckBox)
        Me.Controls.Add(Me.TitlesRequireVesselLengthCheckBox)
        Me.Controls.Add(Me.TitlesRequireSellerNameCheckBox)
        Me.Controls.Add(Me.TitlesRequireBodyTypeCheckBox)
        Me.Controls.Add(Me.TitlesRequireUsedPriorStateCheckBox)
        Me.Controls.Add(Me.TitlesRequireOdometerFlagCheckBox)
        Me.Controls.Add(Me.OptionHeader26)
        Me.Controls.Add(Me.Label101)
        Me.Controls.Add(Me.TitlesLienLine4FormatText)
        Me.Controls.Add(Me.TitlesIndexPriorTitleCheckBox)
        Me.Controls.Add(Me.TitlesIndexLienDocumentCheckBox)
        Me.Controls.Add(Me.TitlesAutoReleaseLiensCheckbox)
        Me.Controls.Add(Me.Label98)
        Me.Controls.Add(Me.Label97)
        Me.Controls.Add(Me.TitlesLienLine3FormatText)
        Me.Controls.Add(Me.Label96)
        Me.Controls.Add(Me.TitlesLienLine2FormatText)
        Me.Controls.Add(Me.Label95)
        Me.Controls.Add(Me.TitlesLienLine1FormatText)
        Me.Controls.Add(Me.OptionHeader24)
        Me.Controls.Add(Me.TitlesDefaultPagesText)
        Me.Controls.Add(Me.Label94)
        Me.Controls.Add(Me.TitlesRecordSalesTaxCheckbox)
        Me.Controls.Add(Me.TitlesRecordSellerCheckbox)
        Me.Controls.Add(Me.OptionHeader23)
        Me.Controls.Add(Me.OptionHeader22)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.TitlesAutoNumberFormatText)
        Me.Controls.Add(Me.OptionHeader21)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.TitlesNextAvailableNumberText)
        Me.Controls.Add(Me.TitleCopiesText)
        Me.Controls.Add(Me.Label89)
        Me.Controls.Add(Me.TitlesCashDrawerCombo)
        Me.Controls.Add(Me.Label88)
        Me.Controls.Add(Me.TitlesLienDepartmentCombo)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.TitleGrantorName)
        Me.Controls.Add(Me.TitleLienDocTypeCombo)
        Me.Controls.Add(Me.TitleDocTypeCombo)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.OptionHeader20)
        Me.Controls.Add(Me.TitlesTitleDepartmentCombo)
        Me.Name = "TitlesOptionControl"
        Me.Size = New System.Drawing.Size(666, 1290)
        Me.TitlesFtpOptionGroupBox.ResumeLayout(False)
        Me.TitlesFtpOptionGroupBox.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
