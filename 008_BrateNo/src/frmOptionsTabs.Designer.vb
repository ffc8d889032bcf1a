Namespace BrateNo
Partial Class frmOptions
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label4.Location = New System.Drawing.Point(21, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Next available receipt number:"
        Me.txtReceiptSessionTimeout.Location = New System.Drawing.Point(176, 82)
        Me.txtReceiptSessionTimeout.Name = "txtReceiptSessionTimeout"
        Me.txtReceiptSessionTimeout.Size = New System.Drawing.Size(112, 21)
        Me.txtReceiptSessionTimeout.TabIndex = 1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(45, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Login good for (minutes):"
        Me.chkReceiptSessionTimeout.AutoSize = True
        Me.chkReceiptSessionTimeout.Location = New System.Drawing.Point(26, 59)
        Me.chkReceiptSessionTimeout.Name = "chkReceiptSessionTimeout"
        Me.chkReceiptSessionTimeout.Size = New System.Drawing.Size(209, 17)
        Me.chkReceiptSessionTimeout.TabIndex = 0
        Me.chkReceiptSessionTimeout.Text = "Enable session timeout on receipt login"
        Me.chkReceiptSessionTimeout.UseVisualStyleBackColor = True
        '
        'tpRecording
        '
        Me.tpRecording.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpRecording.Appearance.PageClient.Options.UseFont = True
        Me.tpRecording.AutoScroll = True
        Me.tpRecording.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpRecording.Controls.Add(Me.SkipWhileDirectIndexingCheckBox)
        Me.tpRecording.Controls.Add(Me.SetIndexingFocusCheckBox)
        Me.tpRecording.Controls.Add(Me.GroupBox19)
        Me.tpRecording.Controls.Add(Me.OptionHeader14)
        Me.tpRecording.Controls.Add(Me.LegalHoldOnlyCitySubTrsCheckBox)
        Me.tpRecording.Controls.Add(Me.LegalPageRecallCheckBox)
        Me.tpRecording.Controls.Add(Me.GroupBox14)
        Me.tpRecording.Controls.Add(Me.GroupBox13)
        Me.tpRecording.Controls.Add(Me.OptionHeader4)
        Me.tpRecording.Controls.Add(Me.OptionHeader3)
        Me.tpRecording.Controls.Add(Me.OptionHeader2)
        Me.tpRecording.Controls.Add(Me.GroupBox4)
        Me.tpRecording.Controls.Add(Me.OptionHeader1)
        Me.tpRecording.Controls.Add(Me.GroupBox12)
        Me.tpRecording.Controls.Add(Me.GroupBox11)
        Me.tpRecording.Controls.Add(Me.GroupBox10)
        Me.tpRecording.Controls.Add(Me.GroupBox5)
        Me.tpRecording.Controls.Add(Me.GroupControl1)
        Me.tpRecording.Controls.Add(Me.GroupControl2)
        Me.tpRecording.Controls.Add(Me.chkAutoEnterPartiesFromCodes)
        Me.tpRecording.Controls.Add(Me.GroupBox7)
        Me.tpRecording.Controls.Add(Me.GroupBox6)
        Me.tpRecording.Controls.Add(Me.GroupBox3)
        Me.tpRecording.Controls.Add(Me.Label57)
        Me.tpRecording.Name = "tpRecording"
        Me.tpRecording.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tpRecording.Size = New System.Drawing.Size(676, 389)
        Me.tpRecording.Tag = "GradientNavigationButton5"
        Me.tpRecording.Text = "Indexing"
        '
        'SkipWhileDirectIndexingCheckBox
        '
        Me.SkipWhileDirectIndexingCheckBox.AutoSize = True
        Me.SkipWhileDirectIndexingCheckBox.Location = New System.Drawing.Point(361, 1117)
        Me.SkipWhileDirectIndexingCheckBox.Name = "SkipWhileDirectIndexingCheckBox"
        Me.SkipWhileDirectIndexingCheckBox.Size = New System.Drawing.Size(172, 17)
        Me.SkipWhileDirectIndexingCheckBox.TabIndex = 50
        Me.SkipWhileDirectIndexingCheckBox.Text = "Skip fields while direct indexing"
        Me.SkipWhileDirectIndexingCheckBox.UseVisualStyleBackColor = True
        '
        'SetIndexingFocusCheckBox
        '
        Me.SetIndexingFocusCheckBox.AutoSize = True
        Me.SetIndexingFocusCheckBox.Location = New System.Drawing.Point(20, 1117)
        Me.SetIndexingFocusCheckBox.Name = "SetIndexingFocusCheckBox"
        Me.SetIndexingFocusCheckBox.Size = New System.Drawing.Size(269, 17)
        Me.SetIndexingFocusCheckBox.TabIndex = 49
        Me.SetIndexingFocusCheckBox.Text = "Set focus to first available field (outside of workflow)"
        Me.SetIndexingFocusCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.FieldOptionsTabStopCheckedListBox)
        Me.GroupBox19.Location = New System.Drawing.Point(20, 940)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(597, 171)
        Me.GroupBox19.TabIndex = 48
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Skip indexing fields"
        '
        'FieldOptionsTabStopCheckedListBox
        '
        Me.FieldOptionsTabStopCheckedListBox.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.FieldOptionsTabStopCheckedListBox.CheckMember = "SkipField"
        Me.FieldOptionsTabStopCheckedListBox.CheckOnClick = True
        Me.FieldOptionsTabStopCheckedListBox.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.FieldOptionsTabStopCheckedListBox.ColumnWidth = 170
        Me.FieldOptionsTabStopCheckedListBox.DisplayMember = "DisplayText"
        Me.FieldOptionsTabStopCheckedListBox.ItemHeight = 20
        Me.FieldOptionsTabStopCheckedListBox.Location = New System.Drawing.Point(11, 21)
        Me.FieldOptionsTabStopCheckedListBox.MultiColumn = True
        Me.FieldOptionsTabStopCheckedListBox.Name = "FieldOptionsTabStopCheckedListBox"
        Me.FieldOptionsTabStopCheckedListBox.Padding = New System.Windows.Forms.Padding(3)
        Me.FieldOptionsTabStopCheckedListBox.PictureChecked = My.Resources.Resources.CheckedDefault
        Me.FieldOptionsTabStopCheckedListBox.PictureUnchecked = My.Resources.Resources.CheckDefault
        Me.FieldOptionsTabStopCheckedListBox.Size = New System.Drawing.Size(580, 144)
        Me.FieldOptionsTabStopCheckedListBox.TabIndex = 0
        '
        'OptionHeader14
        '
        Me.OptionHeader14.Caption = "Field options"
        Me.OptionHeader14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader14.Location = New System.Drawing.Point(9, 904)
        Me.OptionHeader14.Name = "OptionHeader14"
        Me.OptionHeader14.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader14.TabIndex = 84
        '
        'LegalHoldOnlyCitySubTrsCheckBox
        '
        Me.LegalHoldOnlyCitySubTrsCheckBox.AutoSize = True
        Me.LegalHoldOnlyCitySubTrsCheckBox.Location = New System.Drawing.Point(38, 871)
        Me.LegalHoldOnlyCitySubTrsCheckBox.Name = "LegalHoldOnlyCitySubTrsCheckBox"
        Me.LegalHoldOnlyCitySubTrsCheckBox.Size = New System.Drawing.Size(253, 17)
        Me.LegalHoldOnlyCitySubTrsCheckBox.TabIndex = 47
        Me.LegalHoldOnlyCitySubTrsCheckBox.Text = "Hold only City/Subdivision and TRS on legal tab"
        Me.LegalHoldOnlyCitySubTrsCheckBox.UseVisualStyleBackColor = True
        '
        'LegalPageRecallCheckBox
        '
        Me.LegalPageRecallCheckBox.AutoSize = True
        Me.LegalPageRecallCheckBox.Location = New System.Drawing.Point(38, 848)
        Me.LegalPageRecallCheckBox.Name = "LegalPageRecallCheckBox"
        Me.LegalPageRecallCheckBox.Size = New System.Drawing.Size(326, 17)
        Me.LegalPageRecallCheckBox.TabIndex = 46
        Me.LegalPageRecallCheckBox.Text = "Automatically return to saved page when selecting legal records"
        Me.LegalPageRecallCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label117)
        Me.GroupBox14.Controls.Add(Me.Label118)
        Me.GroupBox14.Controls.Add(Me.BookLabelTextEdit)
        Me.GroupBox14.Controls.Add(Me.PageLabelTextEdit)
        Me.GroupBox14.Controls.Add(Me.IndexVolCertCheckBox)
        Me.GroupBox14.Controls.Add(Me.IndexVolCertLabel)
        Me.GroupBox14.Controls.Add(Me.VolCertDisplayTextEdit)
        Me.GroupBox14.Location = New System.Drawing.Point(20, 1367)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(296, 163)
        Me.GroupBox14.TabIndex = 62
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Custom Labels"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(76, 40)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(35, 13)
        Me.Label117.TabIndex = 91
        Me.Label117.Text = "Book:"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(76, 68)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(35, 13)
        Me.Label118.TabIndex = 90
        Me.Label118.Text = "Page:"
        '
        'BookLabelTextEdit
        '
        Me.BookLabelTextEdit.Location = New System.Drawing.Point(128, 37)
        Me.BookLabelTextEdit.Name = "BookLabelTextEdit"
        Me.BookLabelTextEdit.Properties.MaxLength = 12
        Me.BookLabelTextEdit.Size = New System.Drawing.Size(156, 20)
        Me.BookLabelTextEdit.TabIndex = 1
        '
        'PageLabelTextEdit
        '
        Me.PageLabelTextEdit.Location = New System.Drawing.Point(128, 65)
        Me.PageLabelTextEdit.Name = "PageLabelTextEdit"
        Me.PageLabelTextEdit.Properties.MaxLength = 12
        Me.PageLabelTextEdit.Size = New System.Drawing.Size(156, 20)
        Me.PageLabelTextEdit.TabIndex = 2
        '
        'IndexVolCertCheckBox
        '
        Me.IndexVolCertCheckBox.AutoSize = True
        Me.IndexVolCertCheckBox.Location = New System.Drawing.Point(10, 105)
        Me.IndexVolCertCheckBox.Name = "IndexVolCertCheckBox"
        Me.IndexVolCertCheckBox.Size = New System.Drawing.Size(260, 17)
        Me.IndexVolCertCheckBox.TabIndex = 3
        Me.IndexVolCertCheckBox.Text = "Include identifier (Volume, Cert, etc...) for Indexing"
        Me.IndexVolCertCheckBox.UseVisualStyleBackColor = True
        '
        'IndexVolCertLabel
        '
        Me.IndexVolCertLabel.AutoSize = True
        Me.IndexVolCertLabel.Enabled = False
        Me.IndexVolCertLabel.Location = New System.Drawing.Point(26, 131)
        Me.IndexVolCertLabel.Name = "IndexVolCertLabel"
        Me.IndexVolCertLabel.Size = New System.Drawing.Size(85, 13)
        Me.IndexVolCertLabel.TabIndex = 85
        Me.IndexVolCertLabel.Text = "Identifier display:"
        '
        'VolCertDisplayTextEdit
        '
        Me.VolCertDisplayTextEdit.Enabled = False
        Me.VolCertDisplayTextEdit.Location = New System.Drawing.Point(128, 128)
        Me.VolCertDisplayTextEdit.Name = "VolCertDisplayTextEdit"
        Me.VolCertDisplayTextEdit.Properties.MaxLength = 12
        Me.VolCertDisplayTextEdit.Size = New System.Drawing.Size(156, 20)
        Me.VolCertDisplayTextEdit.TabIndex = 4
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtRgeDigits)
        Me.GroupBox13.Controls.Add(Me.Label55)
        Me.GroupBox13.Controls.Add(Me.txtTwpDigits)
        Me.GroupBox13.Controls.Add(Me.Label15)
        Me.GroupBox13.Location = New System.Drawing.Point(20, 766)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(296, 74)
        Me.GroupBox13.TabIndex = 45
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Rural Legal Formatting"
        '
        'txtRgeDigits
        '
        Me.txtRgeDigits.Location = New System.Drawing.Point(204, 46)
        Me.txtRgeDigits.Name = "txtRgeDigits"
        Me.txtRgeDigits.Size = New System.Drawing.Size(30, 21)
        Me.txtRgeDigits.TabIndex = 3
        Me.txtRgeDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(20, 45)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(161, 13)
        Me.Label55.TabIndex = 2
        Me.Label55.Text = "Maximum number of range digits:"
        '
        'txtTwpDigits
        '
        Me.txtTwpDigits.Location = New System.Drawing.Point(204, 22)
        Me.txtTwpDigits.Name = "txtTwpDigits"
        Me.txtTwpDigits.Size = New System.Drawing.Size(30, 21)
        Me.txtTwpDigits.TabIndex = 1
        Me.txtTwpDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(176, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Maximum number of township digits:"
        '
        'OptionHeader4
        '
        Me.OptionHeader4.Caption = "Setup options"
        Me.OptionHeader4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader4.Location = New System.Drawing.Point(9, 1157)
        Me.OptionHeader4.Name = "OptionHeader4"
        Me.OptionHeader4.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader4.TabIndex = 83
        '
        'OptionHeader3
        '
        Me.OptionHeader3.Caption = "Legal options"
        Me.OptionHeader3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader3.Location = New System.Drawing.Point(9, 537)
        Me.OptionHeader3.Name = "OptionHeader3"
        Me.OptionHeader3.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader3.TabIndex = 82
        '
        'OptionHeader2
        '
        Me.OptionHeader2.Caption = "Direct indexing options"
        Me.OptionHeader2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader2.Location = New System.Drawing.Point(9, 394)
        Me.OptionHeader2.Name = "OptionHeader2"
        Me.OptionHeader2.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader2.TabIndex = 81
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkVerifyLotsAndBlocks)
        Me.GroupBox4.Controls.Add(Me.radSubOnly)
        Me.GroupBox4.Controls.Add(Me.radCitySub)
        Me.GroupBox4.Location = New System.Drawing.Point(333, 741)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(284, 100)
        Me.GroupBox4.TabIndex = 48
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Subdivision Options"
        '
        'chkVerifyLotsAndBlocks
        '
        Me.chkVerifyLotsAndBlocks.AutoSize = True
        Me.chkVerifyLotsAndBlocks.Location = New System.Drawing.Point(18, 69)
        Me.chkVerifyLotsAndBlocks.Name = "chkVerifyLotsAndBlocks"
        Me.chkVerifyLotsAndBlocks.Size = New System.Drawing.Size(212, 17)
        Me.chkVerifyLotsAndBlocks.TabIndex = 2
        Me.chkVerifyLotsAndBlocks.Text = "Verify that Block/Lot combinations exist"
        Me.chkVerifyLotsAndBlocks.UseVisualStyleBackColor = True
        '
        'radSubOnly
        '
        Me.radSubOnly.AutoSize = True
        Me.radSubOnly.Location = New System.Drawing.Point(18, 46)
        Me.radSubOnly.Name = "radSubOnly"
        Me.radSubOnly.Size = New System.Drawing.Size(101, 17)
        Me.radSubOnly.TabIndex = 1
        Me.radSubOnly.TabStop = True
        Me.radSubOnly.Text = "Subdivision only"
        Me.radSubOnly.UseVisualStyleBackColor = True
        '
        'radCitySub
        '
        Me.radCitySub.AutoSize = True
        Me.radCitySub.Location = New System.Drawing.Point(18, 23)
        Me.radCitySub.Name = "radCitySub"
        Me.radCitySub.Size = New System.Drawing.Size(101, 17)
        Me.radCitySub.TabIndex = 0
        Me.radCitySub.TabStop = True
        Me.radCitySub.Text = "City/Subdivision"
        Me.radCitySub.UseVisualStyleBackColor = True
        '
        'OptionHeader1
        '
        Me.OptionHeader1.Caption = "Indexing options"
        Me.OptionHeader1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader1.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader1.Name = "OptionHeader1"
        Me.OptionHeader1.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader1.TabIndex = 80
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkShowCollateral)
        Me.GroupBox12.Controls.Add(Me.chkShowAssessor)
        Me.GroupBox12.Controls.Add(Me.chkShowExtended)
        Me.GroupBox12.Controls.Add(Me.chkShowLegals)
        Me.GroupBox12.Controls.Add(Me.chkShowRelating)
        Me.GroupBox12.Controls.Add(Me.chkShowFees)
        Me.GroupBox12.Controls.Add(Me.chkShowMain)
        Me.GroupBox12.Location = New System.Drawing.Point(333, 1193)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(284, 168)
        Me.GroupBox12.TabIndex = 61
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Show Indexing Tabs"
        '
        'chkShowCollateral
        '
        Me.chkShowCollateral.AutoSize = True
        Me.chkShowCollateral.Location = New System.Drawing.Point(28, 139)
        Me.chkShowCollateral.Name = "chkShowCollateral"
        Me.chkShowCollateral.Size = New System.Drawing.Size(69, 17)
        Me.chkShowCollateral.TabIndex = 53
        Me.chkShowCollateral.Text = "Collateral"
        Me.chkShowCollateral.UseVisualStyleBackColor = True
        '
        'chkShowAssessor
        '
        Me.chkShowAssessor.AutoSize = True
        Me.chkShowAssessor.Location = New System.Drawing.Point(28, 119)
        Me.chkShowAssessor.Name = "chkShowAssessor"
        Me.chkShowAssessor.Size = New System.Drawing.Size(68, 17)
        Me.chkShowAssessor.TabIndex = 52
        Me.chkShowAssessor.Text = "Assessor"
        Me.chkShowAssessor.UseVisualStyleBackColor = True
        '
        'chkShowExtended
        '
        Me.chkShowExtended.AutoSize = True
        Me.chkShowExtended.Location = New System.Drawing.Point(28, 100)
        Me.chkShowExtended.Name = "chkShowExtended"
        Me.chkShowExtended.Size = New System.Drawing.Size(101, 17)
        Me.chkShowExtended.TabIndex = 51
        Me.chkShowExtended.Text = "Extended Fields"
        Me.chkShowExtended.UseVisualStyleBackColor = True
        '
        'chkShowLegals
        '
        Me.chkShowLegals.AutoSize = True
        Me.chkShowLegals.Location = New System.Drawing.Point(28, 79)
        Me.chkShowLegals.Name = "chkShowLegals"
        Me.chkShowLegals.Size = New System.Drawing.Size(57, 17)
        Me.chkShowLegals.TabIndex = 50
        Me.chkShowLegals.Text = "Legals"
        Me.chkShowLegals.UseVisualStyleBackColor = True
        '
        'chkShowRelating
        '
        Me.chkShowRelating.AutoSize = True
        Me.chkShowRelating.Location = New System.Drawing.Point(28, 59)
        Me.chkShowRelating.Name = "chkShowRelating"
        Me.chkShowRelating.Size = New System.Drawing.Size(65, 17)
        Me.chkShowRelating.TabIndex = 49
        Me.chkShowRelating.Text = "Relating"
        Me.chkShowRelating.UseVisualStyleBackColor = True
        '
        'chkShowFees
        '
        Me.chkShowFees.AutoSize = True
        Me.chkShowFees.Location = New System.Drawing.Point(28, 39)
        Me.chkShowFees.Name = "chkShowFees"
        Me.chkShowFees.Size = New System.Drawing.Size(49, 17)
        Me.chkShowFees.TabIndex = 48
        Me.chkShowFees.Text = "Fees"
        Me.chkShowFees.UseVisualStyleBackColor = True
        '
        'chkShowMain
        '
        Me.chkShowMain.AutoSize = True
        Me.chkShowMain.Location = New System.Drawing.Point(28, 19)
        Me.chkShowMain.Name = "chkShowMain"
        Me.chkShowMain.Size = New System.Drawing.Size(49, 17)
        Me.chkShowMain.TabIndex = 47
        Me.chkShowMain.Text = "Main"
        Me.chkShowMain.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chkWorkflow)
        Me.GroupBox11.Controls.Add(Me.chkExtFieldSet)
        Me.GroupBox11.Controls.Add(Me.chkBookType)
        Me.GroupBox11.Controls.Add(Me.chkInstCode)
        Me.GroupBox11.Controls.Add(Me.chkFeeStructure)
        Me.GroupBox11.Location = New System.Drawing.Point(20, 1193)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(296, 168)
        Me.GroupBox11.TabIndex = 60
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Required Instrument Fields"
        '
        'chkWorkflow
        '
        Me.chkWorkflow.AutoSize = True
        Me.chkWorkflow.Location = New System.Drawing.Point(34, 100)
        Me.chkWorkflow.Name = "chkWorkflow"
        Me.chkWorkflow.Size = New System.Drawing.Size(113, 17)
        Me.chkWorkflow.TabIndex = 4
        Me.chkWorkflow.Text = "Workflow Schema"
        Me.chkWorkflow.UseVisualStyleBackColor = True
        '
        'chkExtFieldSet
        '
        Me.chkExtFieldSet.AutoSize = True
        Me.chkExtFieldSet.Location = New System.Drawing.Point(34, 79)
        Me.chkExtFieldSet.Name = "chkExtFieldSet"
        Me.chkExtFieldSet.Size = New System.Drawing.Size(115, 17)
        Me.chkExtFieldSet.TabIndex = 3
        Me.chkExtFieldSet.Text = "Extended Field Set"
        Me.chkExtFieldSet.UseVisualStyleBackColor = True
        '
        'chkBookType
        '
        Me.chkBookType.AutoSize = True
        Me.chkBookType.Location = New System.Drawing.Point(34, 59)
        Me.chkBookType.Name = "chkBookType"
        Me.chkBookType.Size = New System.Drawing.Size(78, 17)
        Me.chkBookType.TabIndex = 2
        Me.chkBookType.Text = "Book Type"
        Me.chkBookType.UseVisualStyleBackColor = True
        '
        'chkInstCode
        '
        Me.chkInstCode.AutoSize = True
        Me.chkInstCode.Location = New System.Drawing.Point(34, 39)
        Me.chkInstCode.Name = "chkInstCode"
        Me.chkInstCode.Size = New System.Drawing.Size(103, 17)
        Me.chkInstCode.TabIndex = 1
        Me.chkInstCode.Text = "Instrument Code"
        Me.chkInstCode.UseVisualStyleBackColor = True
        '
        'chkFeeStructure
        '
        Me.chkFeeStructure.AutoSize = True
        Me.chkFeeStructure.Location = New System.Drawing.Point(34, 19)
        Me.chkFeeStructure.Name = "chkFeeStructure"
        Me.chkFeeStructure.Size = New System.Drawing.Size(90, 17)
        Me.chkFeeStructure.TabIndex = 0
        Me.chkFeeStructure.Text = "Fee Structure"
        Me.chkFeeStructure.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.radDINoDefault)
        Me.GroupBox10.Controls.Add(Me.txtDefaultRecTime)
        Me.GroupBox10.Controls.Add(Me.radDIDefaultRecTime)
        Me.GroupBox10.Controls.Add(Me.radDIRecTimeNow)
        Me.GroupBox10.Location = New System.Drawing.Point(366, 428)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(250, 85)
        Me.GroupBox10.TabIndex = 43
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Record Time"
        '
        'radDINoDefault
        '
        Me.radDINoDefault.AutoSize = True
        Me.radDINoDefault.Location = New System.Drawing.Point(15, 61)
        Me.radDINoDefault.Name = "radDINoDefault"
        Me.radDINoDefault.Size = New System.Drawing.Size(129, 17)
        Me.radDINoDefault.TabIndex = 4
        Me.radDINoDefault.TabStop = True
        Me.radDINoDefault.Text = "No default record time"
        Me.radDINoDefault.UseVisualStyleBackColor = True
        '
        'txtDefaultRecTime
        '
        Me.txtDefaultRecTime.Location = New System.Drawing.Point(147, 40)
        Me.txtDefaultRecTime.Name = "txtDefaultRecTime"
        Me.txtDefaultRecTime.Size = New System.Drawing.Size(74, 21)
        Me.txtDefaultRecTime.TabIndex = 2
        '
        'radDIDefaultRecTime
        '
        Me.radDIDefaultRecTime.AutoSize = True
        Me.radDIDefaultRecTime.Location = New System.Drawing.Point(15, 40)
        Me.radDIDefaultRecTime.Name = "radDIDefaultRecTime"
        Me.radDIDefaultRecTime.Size = New System.Drawing.Size(122, 17)
        Me.radDIDefaultRecTime.TabIndex = 3
        Me.radDIDefaultRecTime.TabStop = True
        Me.radDIDefaultRecTime.Text = "Default to this value:"
        Me.radDIDefaultRecTime.UseVisualStyleBackColor = True
        '
        'radDIRecTimeNow
        '
        Me.radDIRecTimeNow.AutoSize = True
        Me.radDIRecTimeNow.Location = New System.Drawing.Point(15, 19)
        Me.radDIRecTimeNow.Name = "radDIRecTimeNow"
        Me.radDIRecTimeNow.Size = New System.Drawing.Size(173, 17)
        Me.radDIRecTimeNow.TabIndex = 0
        Me.radDIRecTimeNow.TabStop = True
        Me.radDIRecTimeNow.Text = "Default to the current date/time"
        Me.radDIRecTimeNow.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkDIPrintLabels)
        Me.GroupBox5.Controls.Add(Me.chkDIDefaultRecTime)
        Me.GroupBox5.Controls.Add(Me.chkWorkflowBypass)
        Me.GroupBox5.Location = New System.Drawing.Point(20, 428)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(340, 85)
        Me.GroupBox5.TabIndex = 42
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Options"
        '
        'chkDIPrintLabels
        '
        Me.chkDIPrintLabels.AutoSize = True
        Me.chkDIPrintLabels.Location = New System.Drawing.Point(16, 40)
        Me.chkDIPrintLabels.Name = "chkDIPrintLabels"
        Me.chkDIPrintLabels.Size = New System.Drawing.Size(203, 17)
        Me.chkDIPrintLabels.TabIndex = 3
        Me.chkDIPrintLabels.Text = "Print label after saving new document"
        Me.chkDIPrintLabels.UseVisualStyleBackColor = True
        '
        'chkDIDefaultRecTime
        '
        Me.chkDIDefaultRecTime.Location = New System.Drawing.Point(16, 61)
        Me.chkDIDefaultRecTime.Name = "chkDIDefaultRecTime"
        Me.chkDIDefaultRecTime.Size = New System.Drawing.Size(207, 19)
        Me.chkDIDefaultRecTime.TabIndex = 1
        Me.chkDIDefaultRecTime.Text = "Default Record Time to this value:"
        Me.chkDIDefaultRecTime.UseVisualStyleBackColor = True
        Me.chkDIDefaultRecTime.Visible = False
        '
        'chkWorkflowBypass
        '
        Me.chkWorkflowBypass.AutoSize = True
        Me.chkWorkflowBypass.Location = New System.Drawing.Point(16, 17)
        Me.chkWorkflowBypass.Name = "chkWorkflowBypass"
        Me.chkWorkflowBypass.Size = New System.Drawing.Size(316, 17)
        Me.chkWorkflowBypass.TabIndex = 0
        Me.chkWorkflowBypass.Text = "Leave Direct Indexed documents out of the workflow process"
        Me.chkWorkflowBypass.UseVisualStyleBackColor = True
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.chkDisplayLegal2)
        Me.GroupControl1.Controls.Add(Me.chkDisplayLegal3)
        Me.GroupControl1.Controls.Add(Me.chkDisplayLegal1)
        Me.GroupControl1.Controls.Add(Me.txtCustom3Label)
        Me.GroupControl1.Controls.Add(Me.txtCustom2Label)
        Me.GroupControl1.Controls.Add(Me.txtCustom1Label)
        Me.GroupControl1.Location = New System.Drawing.Point(333, 573)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(284, 162)
        Me.GroupControl1.TabIndex = 47
        Me.GroupControl1.TabStop = False
        Me.GroupControl1.Text = "Custom Legal Fields"
        '
        'chkDisplayLegal2
        '
        Me.chkDisplayLegal2.AutoSize = True
        Me.chkDisplayLegal2.Location = New System.Drawing.Point(16, 68)
        Me.chkDisplayLegal2.Name = "chkDisplayLegal2"
        Me.chkDisplayLegal2.Size = New System.Drawing.Size(94, 17)
        Me.chkDisplayLegal2.TabIndex = 2
        Me.chkDisplayLegal2.Text = "Display field 2:"
        Me.chkDisplayLegal2.UseVisualStyleBackColor = True
        '
        'chkDisplayLegal3
        '
        Me.chkDisplayLegal3.AutoSize = True
        Me.chkDisplayLegal3.Location = New System.Drawing.Point(16, 113)
        Me.chkDisplayLegal3.Name = "chkDisplayLegal3"
        Me.chkDisplayLegal3.Size = New System.Drawing.Size(94, 17)
        Me.chkDisplayLegal3.TabIndex = 4
        Me.chkDisplayLegal3.Text = "Display field 3:"
        Me.chkDisplayLegal3.UseVisualStyleBackColor = True
        '
        'chkDisplayLegal1
        '
        Me.chkDisplayLegal1.AutoSize = True
        Me.chkDisplayLegal1.Location = New System.Drawing.Point(16, 24)
        Me.chkDisplayLegal1.Name = "chkDisplayLegal1"
        Me.chkDisplayLegal1.Size = New System.Drawing.Size(94, 17)
        Me.chkDisplayLegal1.TabIndex = 0
        Me.chkDisplayLegal1.Text = "Display field 1:"
        Me.chkDisplayLegal1.UseVisualStyleBackColor = True
        '
        'txtCustom3Label
        '
        Me.txtCustom3Label.Location = New System.Drawing.Point(16, 134)
        Me.txtCustom3Label.Name = "txtCustom3Label"
        Me.txtCustom3Label.Properties.MaxLength = 12
        Me.txtCustom3Label.Size = New System.Drawing.Size(182, 20)
        Me.txtCustom3Label.TabIndex = 5
        '
        'txtCustom2Label
        '
        Me.txtCustom2Label.Location = New System.Drawing.Point(16, 88)
        Me.txtCustom2Label.Name = "txtCustom2Label"
        Me.txtCustom2Label.Properties.MaxLength = 12
        Me.txtCustom2Label.Size = New System.Drawing.Size(182, 20)
        Me.txtCustom2Label.TabIndex = 3
        '
        'txtCustom1Label
        '
        Me.txtCustom1Label.Location = New System.Drawing.Point(16, 43)
        Me.txtCustom1Label.Name = "txtCustom1Label"
        Me.txtCustom1Label.Properties.MaxLength = 12
        Me.txtCustom1Label.Size = New System.Drawing.Size(182, 20)
        Me.txtCustom1Label.TabIndex = 1
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.chkAllowQQQDescriptions)
        Me.GroupControl2.Controls.Add(Me.chkAllowAddingTRS)
        Me.GroupControl2.Controls.Add(Me.radLegalModeMetes)
        Me.GroupControl2.Controls.Add(Me.radLegalModeTRS)
        Me.GroupControl2.Controls.Add(Me.chkUseSTR)
        Me.GroupControl2.Controls.Add(Me.chkUseTRSPrefix)
        Me.GroupControl2.Controls.Add(Me.chkUseTRSSuffix)
        Me.GroupControl2.Location = New System.Drawing.Point(20, 573)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(296, 186)
        Me.GroupControl2.TabIndex = 44
        Me.GroupControl2.TabStop = False
        Me.GroupControl2.Text = "Options"
        '
        'chkAllowQQQDescriptions
        '
        Me.chkAllowQQQDescriptions.AutoSize = True
        Me.chkAllowQQQDescriptions.Location = New System.Drawing.Point(34, 139)
        Me.chkAllowQQQDescriptions.Name = "chkAllowQQQDescriptions"
        Me.chkAllowQQQDescriptions.Size = New System.Drawing.Size(228, 17)
        Me.chkAllowQQQDescriptions.TabIndex = 5
        Me.chkAllowQQQDescriptions.Text = "Allow Quarter/Quarter/Quarter descriptions"
        Me.chkAllowQQQDescriptions.UseVisualStyleBackColor = True
        '
        'chkAllowAddingTRS
        '
        Me.chkAllowAddingTRS.AutoSize = True
        Me.chkAllowAddingTRS.Location = New System.Drawing.Point(34, 116)
        Me.chkAllowAddingTRS.Name = "chkAllowAddingTRS"
        Me.chkAllowAddingTRS.Size = New System.Drawing.Size(184, 17)
        Me.chkAllowAddingTRS.TabIndex = 4
        Me.chkAllowAddingTRS.Text = "Allow adding TRS to lookup table"
        Me.chkAllowAddingTRS.UseVisualStyleBackColor = True
        '
        'radLegalModeMetes
        '
        Me.radLegalModeMetes.AutoSize = True
        Me.radLegalModeMetes.Location = New System.Drawing.Point(16, 162)
        Me.radLegalModeMetes.Name = "radLegalModeMetes"
        Me.radLegalModeMetes.Size = New System.Drawing.Size(148, 17)
        Me.radLegalModeMetes.TabIndex = 6
        Me.radLegalModeMetes.TabStop = True
        Me.radLegalModeMetes.Text = "Metes and Bounds Legals"
        Me.radLegalModeMetes.UseVisualStyleBackColor = True
        '
        'radLegalModeTRS
        '
        Me.radLegalModeTRS.AutoSize = True
        Me.radLegalModeTRS.Location = New System.Drawing.Point(16, 26)
        Me.radLegalModeTRS.Name = "radLegalModeTRS"
        Me.radLegalModeTRS.Size = New System.Drawing.Size(142, 17)
        Me.radLegalModeTRS.TabIndex = 0
        Me.radLegalModeTRS.TabStop = True
        Me.radLegalModeTRS.Text = "Township/Range Legals"
        Me.radLegalModeTRS.UseVisualStyleBackColor = True
        '
        'chkUseSTR
        '
        Me.chkUseSTR.AutoSize = True
        Me.chkUseSTR.Location = New System.Drawing.Point(34, 93)
        Me.chkUseSTR.Name = "chkUseSTR"
        Me.chkUseSTR.Size = New System.Drawing.Size(209, 17)
        Me.chkUseSTR.TabIndex = 3
        Me.chkUseSTR.Text = "Use ""Section/Township/Range"" order"
        Me.chkUseSTR.UseVisualStyleBackColor = True
        '
        'chkUseTRSPrefix
        '
        Me.chkUseTRSPrefix.AutoSize = True
        Me.chkUseTRSPrefix.Location = New System.Drawing.Point(34, 49)
        Me.chkUseTRSPrefix.Name = "chkUseTRSPrefix"
        Me.chkUseTRSPrefix.Size = New System.Drawing.Size(184, 17)
        Me.chkUseTRSPrefix.TabIndex = 1
        Me.chkUseTRSPrefix.Text = "Use prefix for township and range"
        '
        'chkUseTRSSuffix
        '
        Me.chkUseTRSSuffix.AutoSize = True
        Me.chkUseTRSSuffix.Location = New System.Drawing.Point(34, 72)
        Me.chkUseTRSSuffix.Name = "chkUseTRSSuffix"
        Me.chkUseTRSSuffix.Size = New System.Drawing.Size(226, 17)
        Me.chkUseTRSSuffix.TabIndex = 2
        Me.chkUseTRSSuffix.Text = "Use direction suffix for township and range"
        '
        'chkAutoEnterPartiesFromCodes
        '
        Me.chkAutoEnterPartiesFromCodes.AutoSize = True
        Me.chkAutoEnterPartiesFromCodes.Location = New System.Drawing.Point(38, 368)
        Me.chkAutoEnterPartiesFromCodes.Name = "chkAutoEnterPartiesFromCodes"
        Me.chkAutoEnterPartiesFromCodes.Size = New System.Drawing.Size(190, 17)
        Me.chkAutoEnterPartiesFromCodes.TabIndex = 6
        Me.chkAutoEnterPartiesFromCodes.Text = "Auto-enter parties from party codes"
        Me.chkAutoEnterPartiesFromCodes.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.chkAllowDuplicateDirectIndexTimes)
        Me.GroupBox7.Controls.Add(Me.lstInstrumentExceptions)
        Me.GroupBox7.Controls.Add(Me.linkEditInstrumentExceptions)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.chkWarnDuplicateRecordTime)
        Me.GroupBox7.Controls.Add(Me.chkWarnDuplicateLegal)
        Me.GroupBox7.Controls.Add(Me.chkWarnDuplicateRelating)
        Me.GroupBox7.Location = New System.Drawing.Point(20, 175)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(378, 183)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Critical Warnings"
        '
        'chkAllowDuplicateDirectIndexTimes
        '
        Me.chkAllowDuplicateDirectIndexTimes.AutoSize = True
        Me.chkAllowDuplicateDirectIndexTimes.Location = New System.Drawing.Point(39, 88)
        Me.chkAllowDuplicateDirectIndexTimes.Name = "chkAllowDuplicateDirectIndexTimes"
        Me.chkAllowDuplicateDirectIndexTimes.Size = New System.Drawing.Size(282, 17)
        Me.chkAllowDuplicateDirectIndexTimes.TabIndex = 7
        Me.chkAllowDuplicateDirectIndexTimes.Text = "Allow duplicate values for documents without a receipt"
        Me.chkAllowDuplicateDirectIndexTimes.UseVisualStyleBackColor = True
        '
        'lstInstrumentExceptions
        '
        Me.lstInstrumentExceptions.FormattingEnabled = True
        Me.lstInstrumentExceptions.Location = New System.Drawing.Point(74, 127)
        Me.lstInstrumentExceptions.Name = "lstInstrumentExceptions"
        Me.lstInstrumentExceptions.Size = New System.Drawing.Size(244, 43)
        Me.lstInstrumentExceptions.TabIndex = 6
        '
        'linkEditInstrumentExceptions
        '
        Me.linkEditInstrumentExceptions.AutoSize = True
        Me.linkEditInstrumentExceptions.Location = New System.Drawing.Point(324, 110)
        Me.linkEditInstrumentExceptions.Name = "linkEditInstrumentExceptions"
        Me.linkEditInstrumentExceptions.Size = New System.Drawing.Size(34, 13)
        Me.linkEditInstrumentExceptions.TabIndex = 5
        Me.linkEditInstrumentExceptions.TabStop = True
        Me.linkEditInstrumentExceptions.Text = "Edit..."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(56, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(215, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Allow duplicate values for these instruments:"
        '
        'chkWarnDuplicateRecordTime
        '
        Me.chkWarnDuplicateRecordTime.AutoSize = True
        Me.chkWarnDuplicateRecordTime.Location = New System.Drawing.Point(16, 65)
        Me.chkWarnDuplicateRecordTime.Name = "chkWarnDuplicateRecordTime"
        Me.chkWarnDuplicateRecordTime.Size = New System.Drawing.Size(272, 17)
        Me.chkWarnDuplicateRecordTime.TabIndex = 2
        Me.chkWarnDuplicateRecordTime.Text = "Warn when record date/time has already been used"
        Me.chkWarnDuplicateRecordTime.UseVisualStyleBackColor = True
        '
        'chkWarnDuplicateLegal
        '
        Me.chkWarnDuplicateLegal.AutoSize = True
        Me.chkWarnDuplicateLegal.Location = New System.Drawing.Point(16, 22)
        Me.chkWarnDuplicateLegal.Name = "chkWarnDuplicateLegal"
        Me.chkWarnDuplicateLegal.Size = New System.Drawing.Size(264, 17)
        Me.chkWarnDuplicateLegal.TabIndex = 0
        Me.chkWarnDuplicateLegal.Text = "Warn when a duplicate legal description is entered"
        Me.chkWarnDuplicateLegal.UseVisualStyleBackColor = True
        '
        'chkWarnDuplicateRelating
        '
        Me.chkWarnDuplicateRelating.AutoSize = True
        Me.chkWarnDuplicateRelating.Location = New System.Drawing.Point(16, 43)
        Me.chkWarnDuplicateRelating.Name = "chkWarnDuplicateRelating"
        Me.chkWarnDuplicateRelating.Size = New System.Drawing.Size(255, 17)
        Me.chkWarnDuplicateRelating.TabIndex = 1
        Me.chkWarnDuplicateRelating.Text = "Warn when a duplicate relating record is entered"
        Me.chkWarnDuplicateRelating.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkWarnNoCityTRS)
        Me.GroupBox6.Controls.Add(Me.chkWarnSubdivision)
        Me.GroupBox6.Controls.Add(Me.chkWarnPageCountMismatch)
        Me.GroupBox6.Controls.Add(Me.chkWarnOnNoDocDate)
        Me.GroupBox6.Location = New System.Drawing.Point(20, 53)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(378, 116)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Non-critical Warnings"
        '
        'chkWarnNoCityTRS
        '
        Me.chkWarnNoCityTRS.AutoSize = True
        Me.chkWarnNoCityTRS.Location = New System.Drawing.Point(16, 91)
        Me.chkWarnNoCityTRS.Name = "chkWarnNoCityTRS"
        Me.chkWarnNoCityTRS.Size = New System.Drawing.Size(258, 17)
        Me.chkWarnNoCityTRS.TabIndex = 3
        Me.chkWarnNoCityTRS.Text = "Warn when no city/subdivision or TRS is entered"
        Me.chkWarnNoCityTRS.UseVisualStyleBackColor = True
        '
        'chkWarnSubdivision
        '
        Me.chkWarnSubdivision.AutoSize = True
        Me.chkWarnSubdivision.Location = New System.Drawing.Point(16, 68)
        Me.chkWarnSubdivision.Name = "chkWarnSubdivision"
        Me.chkWarnSubdivision.Size = New System.Drawing.Size(250, 17)
        Me.chkWarnSubdivision.TabIndex = 2
        Me.chkWarnSubdivision.Text = "Warn when a city with no subdivision is entered"
        Me.chkWarnSubdivision.UseVisualStyleBackColor = True
        '
        'chkWarnPageCountMismatch
        '
        Me.chkWarnPageCountMismatch.AutoSize = True
        Me.chkWarnPageCountMismatch.Location = New System.Drawing.Point(16, 22)
        Me.chkWarnPageCountMismatch.Name = "chkWarnPageCountMismatch"
        Me.chkWarnPageCountMismatch.Size = New System.Drawing.Size(355, 17)
        Me.chkWarnPageCountMismatch.TabIndex = 0
        Me.chkWarnPageCountMismatch.Text = "Warn when number of pages scanned does not match pages indexed"
        Me.chkWarnPageCountMismatch.UseVisualStyleBackColor = True
        '
        'chkWarnOnNoDocDate
        '
        Me.chkWarnOnNoDocDate.AutoSize = True
        Me.chkWarnOnNoDocDate.Location = New System.Drawing.Point(16, 45)
        Me.chkWarnOnNoDocDate.Name = "chkWarnOnNoDocDate"
        Me.chkWarnOnNoDocDate.Size = New System.Drawing.Size(209, 17)
        Me.chkWarnOnNoDocDate.TabIndex = 1
        Me.chkWarnOnNoDocDate.Text = "Warn when no document date entered"
        Me.chkWarnOnNoDocDate.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtWebfusionURL)
        Me.GroupBox3.Controls.Add(Me.lblWebfusion)
        Me.GroupBox3.Controls.Add(Me.txtPadLength)
        Me.GroupBox3.Controls.Add(Me.Label56)
        Me.GroupBox3.Controls.Add(Me.chkPadAssessorNumber)
        Me.GroupBox3.Controls.Add(Me.txtAssessorTabLabel)
        Me.GroupBox3.Controls.Add(Me.txtAssessorNumberMaskTest)
        Me.GroupBox3.Controls.Add(Me.txtAssessorNumberMask)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Location = New System.Drawing.Point(404, 53)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(214, 283)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Assessor # Tab"
        '
        'txtWebfusionURL
        '
        Me.txtWebfusionURL.Location = New System.Drawing.Point(22, 243)
        Me.txtWebfusionURL.Name = "txtWebfusionURL"
        Me.txtWebfusionURL.Size = New System.Drawing.Size(172, 21)
        Me.txtWebfusionURL.TabIndex = 10
        '
        'lblWebfusion
        '
        Me.lblWebfusion.AutoSize = True
        Me.lblWebfusion.Location = New System.Drawing.Point(20, 225)
        Me.lblWebfusion.Name = "lblWebfusion"
        Me.lblWebfusion.Size = New System.Drawing.Size(53, 13)
        Me.lblWebfusion.TabIndex = 9
        Me.lblWebfusion.Text = "GIS URL:"
        '
        'txtPadLength
        '
        Me.txtPadLength.Location = New System.Drawing.Point(22, 199)
        Me.txtPadLength.Name = "txtPadLength"
        Me.txtPadLength.Size = New System.Drawing.Size(172, 21)
        Me.txtPadLength.TabIndex = 8
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(20, 184)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(170, 13)
        Me.Label56.TabIndex = 7
        Me.Label56.Text = "Length of Assessor # with padding"
        '
        'chkPadAssessorNumber
        '
        Me.chkPadAssessorNumber.AutoSize = True
        Me.chkPadAssessorNumber.Location = New System.Drawing.Point(22, 159)
        Me.chkPadAssessorNumber.Name = "chkPadAssessorNumber"
        Me.chkPadAssessorNumber.Size = New System.Drawing.Size(175, 17)
        Me.chkPadAssessorNumber.TabIndex = 6
        Me.chkPadAssessorNumber.Text = "Pad Assessor # with leading 0's"
        Me.chkPadAssessorNumber.UseVisualStyleBackColor = True
        '
        'txtAssessorTabLabel
        '
        Me.txtAssessorTabLabel.Location = New System.Drawing.Point(22, 39)
        Me.txtAssessorTabLabel.MaxLength = 15
        Me.txtAssessorTabLabel.Name = "txtAssessorTabLabel"
        Me.txtAssessorTabLabel.Size = New System.Drawing.Size(172, 21)
        Me.txtAssessorTabLabel.TabIndex = 1
        '
        'txtAssessorNumberMaskTest
        '
        Me.txtAssessorNumberMaskTest.Location = New System.Drawing.Point(22, 126)
        Me.txtAssessorNumberMaskTest.Name = "txtAssessorNumberMaskTest"
        Me.txtAssessorNumberMaskTest.Size = New System.Drawing.Size(172, 20)
        Me.txtAssessorNumberMaskTest.TabIndex = 5
        '
        'txtAssessorNumberMask
        '
        Me.txtAssessorNumberMask.Location = New System.Drawing.Point(22, 82)
        Me.txtAssessorNumberMask.Name = "txtAssessorNumberMask"
        Me.txtAssessorNumberMask.Size = New System.Drawing.Size(172, 20)
        Me.txtAssessorNumberMask.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(20, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(58, 13)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Tab Label:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(20, 110)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(60, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Test Mask:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(20, 67)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "Input Mask:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(27, 940)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(0, 13)
        Me.Label57.TabIndex = 86
        '
        'TabPagePublicPrinting
        '
        Me.TabPagePublicPrinting.Controls.Add(Me.PublicPrintingOptionsControl)
        Me.TabPagePublicPrinting.Name = "TabPagePublicPrinting"
        Me.TabPagePublicPrinting.Size = New System.Drawing.Size(676, 389)
        Me.TabPagePublicPrinting.Text = "Public Printing"
        '
        'PublicPrintingOptionsControl
        '
        Me.PublicPrintingOptionsControl.BackColor = System.Drawing.Color.White
        Me.PublicPrintingOptionsControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PublicPrintingOptionsControl.Location = New System.Drawing.Point(0, 0)
        Me.PublicPrintingOptionsControl.Name = "PublicPrintingOptionsControl"
        Me.PublicPrintingOptionsControl.Size = New System.Drawing.Size(676, 381)
        Me.PublicPrintingOptionsControl.TabIndex = 0
        '
        'tpHolidays
        '
        Me.tpHolidays.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpHolidays.Appearance.PageClient.Options.UseFont = True
        Me.tpHolidays.AutoScroll = True
        Me.tpHolidays.Controls.Add(Me.OptionHeader9)
        Me.tpHolidays.Controls.Add(Me.btnDeleteHoliday)
        Me.tpHolidays.Controls.Add(Me.btnAddHoliday)
    End Sub

End Class

End Namespace
