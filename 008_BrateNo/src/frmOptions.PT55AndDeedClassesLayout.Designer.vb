Namespace BrateNo
Partial Class frmOptions
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.tpHolidays.Controls.Add(Me.lvwHolidays)
        Me.tpHolidays.Name = "tpHolidays"
        Me.tpHolidays.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tpHolidays.Size = New System.Drawing.Size(676, 389)
        Me.tpHolidays.Tag = "GradientNavigationButton6"
        Me.tpHolidays.Text = "Holidays"
        '
        'OptionHeader9
        '
        Me.OptionHeader9.Caption = "Holidays"
        Me.OptionHeader9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader9.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader9.Name = "OptionHeader9"
        Me.OptionHeader9.Size = New System.Drawing.Size(656, 24)
        Me.OptionHeader9.TabIndex = 6
        '
        'btnDeleteHoliday
        '
        Me.btnDeleteHoliday.Location = New System.Drawing.Point(572, 347)
        Me.btnDeleteHoliday.Name = "btnDeleteHoliday"
        Me.btnDeleteHoliday.Size = New System.Drawing.Size(75, 23)
        Me.btnDeleteHoliday.TabIndex = 5
        Me.btnDeleteHoliday.Text = "Delete"
        Me.btnDeleteHoliday.UseVisualStyleBackColor = True
        '
        'btnAddHoliday
        '
        Me.btnAddHoliday.Location = New System.Drawing.Point(490, 347)
        Me.btnAddHoliday.Name = "btnAddHoliday"
        Me.btnAddHoliday.Size = New System.Drawing.Size(75, 23)
        Me.btnAddHoliday.TabIndex = 4
        Me.btnAddHoliday.Text = "Add..."
        Me.btnAddHoliday.UseVisualStyleBackColor = True
        '
        'lvwHolidays
        '
        Me.lvwHolidays.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvwHolidays.FullRowSelect = True
        Me.lvwHolidays.HideSelection = False
        Me.lvwHolidays.Location = New System.Drawing.Point(21, 52)
        Me.lvwHolidays.Name = "lvwHolidays"
        Me.lvwHolidays.Size = New System.Drawing.Size(625, 288)
        Me.lvwHolidays.TabIndex = 3
        Me.lvwHolidays.UseCompatibleStateImageBehavior = False
        Me.lvwHolidays.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 168
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Occurs"
        Me.ColumnHeader2.Width = 367
        '
        'tpPT55
        '
        Me.tpPT55.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpPT55.Appearance.PageClient.Options.UseFont = True
        Me.tpPT55.AutoScroll = True
        Me.tpPT55.Controls.Add(Me.Pt55ApplyNextIncrementalCheckBox)
        Me.tpPT55.Controls.Add(Me.OptionHeader10)
        Me.tpPT55.Controls.Add(Me.txtFormat)
        Me.tpPT55.Controls.Add(Me.chkDocNotes)
        Me.tpPT55.Controls.Add(Me.gbHeadings)
        Me.tpPT55.Controls.Add(Me.gbLegal)
        Me.tpPT55.Controls.Add(Me.txtSequence)
        Me.tpPT55.Controls.Add(Me.Label7)
        Me.tpPT55.Controls.Add(Me.Label3)
        Me.tpPT55.Name = "tpPT55"
        Me.tpPT55.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tpPT55.Size = New System.Drawing.Size(676, 389)
        Me.tpPT55.Tag = "GradientNavigationButton7"
        Me.tpPT55.Text = "PT-55"
        '
        'Pt55ApplyNextIncrementalCheckBox
        '
        Me.Pt55ApplyNextIncrementalCheckBox.AutoSize = True
        Me.Pt55ApplyNextIncrementalCheckBox.Location = New System.Drawing.Point(286, 140)
        Me.Pt55ApplyNextIncrementalCheckBox.Name = "Pt55ApplyNextIncrementalCheckBox"
        Me.Pt55ApplyNextIncrementalCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.Pt55ApplyNextIncrementalCheckBox.TabIndex = 469
        Me.Pt55ApplyNextIncrementalCheckBox.Text = "Apply Number"
        Me.Pt55ApplyNextIncrementalCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader10
        '
        Me.OptionHeader10.Caption = "PT-55 options"
        Me.OptionHeader10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader10.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader10.Name = "OptionHeader10"
        Me.OptionHeader10.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader10.TabIndex = 16
        '
        'txtFormat
        '
        Me.txtFormat.Location = New System.Drawing.Point(26, 69)
        Me.txtFormat.Name = "txtFormat"
        Me.txtFormat.Size = New System.Drawing.Size(350, 21)
        Me.txtFormat.TabIndex = 9
        '
        'chkDocNotes
        '
        Me.chkDocNotes.AutoSize = True
        Me.chkDocNotes.Location = New System.Drawing.Point(28, 158)
        Me.chkDocNotes.Name = "chkDocNotes"
        Me.chkDocNotes.Size = New System.Drawing.Size(170, 17)
        Me.chkDocNotes.TabIndex = 13
        Me.chkDocNotes.Text = "Use document notes for memo"
        Me.chkDocNotes.UseVisualStyleBackColor = True
        '
        'gbHeadings
        '
        Me.gbHeadings.Controls.Add(Me.txtCustom3Header)
        Me.gbHeadings.Controls.Add(Me.Label113)
        Me.gbHeadings.Controls.Add(Me.txtCustom2Header)
        Me.gbHeadings.Controls.Add(Me.Label112)
        Me.gbHeadings.Controls.Add(Me.txtCustom1Header)
        Me.gbHeadings.Controls.Add(Me.Label111)
        Me.gbHeadings.Controls.Add(Me.txtNotesHeader)
        Me.gbHeadings.Controls.Add(Me.Label36)
        Me.gbHeadings.Controls.Add(Me.Label35)
        Me.gbHeadings.Controls.Add(Me.txtLegalHeader)
        Me.gbHeadings.Controls.Add(Me.txtSecHeader)
        Me.gbHeadings.Controls.Add(Me.Label34)
        Me.gbHeadings.Controls.Add(Me.Label33)
        Me.gbHeadings.Controls.Add(Me.txtRgeHeader)
        Me.gbHeadings.Controls.Add(Me.txtTwpHeader)
        Me.gbHeadings.Controls.Add(Me.Label29)
        Me.gbHeadings.Controls.Add(Me.Label27)
        Me.gbHeadings.Controls.Add(Me.txtSubHeader)
        Me.gbHeadings.Controls.Add(Me.txtCityHeader)
        Me.gbHeadings.Controls.Add(Me.Label21)
        Me.gbHeadings.Controls.Add(Me.Label13)
        Me.gbHeadings.Controls.Add(Me.txtBlockHeader)
        Me.gbHeadings.Controls.Add(Me.txtLotHeader)
        Me.gbHeadings.Controls.Add(Me.Label8)
        Me.gbHeadings.Location = New System.Drawing.Point(422, 53)
        Me.gbHeadings.Name = "gbHeadings"
        Me.gbHeadings.Size = New System.Drawing.Size(214, 332)
        Me.gbHeadings.TabIndex = 15
        Me.gbHeadings.TabStop = False
        Me.gbHeadings.Text = "Legal Description Field Headings"
        '
        'txtCustom3Header
        '
        Me.txtCustom3Header.Location = New System.Drawing.Point(74, 305)
        Me.txtCustom3Header.Name = "txtCustom3Header"
        Me.txtCustom3Header.Size = New System.Drawing.Size(124, 21)
        Me.txtCustom3Header.TabIndex = 23
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(16, 308)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(55, 13)
        Me.Label113.TabIndex = 22
        Me.Label113.Text = "Custom3:"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCustom2Header
        '
        Me.txtCustom2Header.Location = New System.Drawing.Point(74, 279)
        Me.txtCustom2Header.Name = "txtCustom2Header"
        Me.txtCustom2Header.Size = New System.Drawing.Size(124, 21)
        Me.txtCustom2Header.TabIndex = 21
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(16, 282)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(55, 13)
        Me.Label112.TabIndex = 20
        Me.Label112.Text = "Custom2:"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCustom1Header
        '
        Me.txtCustom1Header.Location = New System.Drawing.Point(74, 253)
        Me.txtCustom1Header.Name = "txtCustom1Header"
        Me.txtCustom1Header.Size = New System.Drawing.Size(124, 21)
        Me.txtCustom1Header.TabIndex = 19
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(16, 256)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(55, 13)
        Me.Label111.TabIndex = 18
        Me.Label111.Text = "Custom1:"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNotesHeader
        '
        Me.txtNotesHeader.Location = New System.Drawing.Point(74, 227)
        Me.txtNotesHeader.Name = "txtNotesHeader"
        Me.txtNotesHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtNotesHeader.TabIndex = 17
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(16, 230)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(55, 13)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "Notes:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(16, 204)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 13)
        Me.Label35.TabIndex = 15
        Me.Label35.Text = "Legal:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLegalHeader
        '
        Me.txtLegalHeader.Location = New System.Drawing.Point(74, 201)
        Me.txtLegalHeader.Name = "txtLegalHeader"
        Me.txtLegalHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtLegalHeader.TabIndex = 14
        '
        'txtSecHeader
        '
        Me.txtSecHeader.Location = New System.Drawing.Point(74, 175)
        Me.txtSecHeader.Name = "txtSecHeader"
        Me.txtSecHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtSecHeader.TabIndex = 13
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(16, 178)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(55, 13)
        Me.Label34.TabIndex = 12
        Me.Label34.Text = "Sec:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(16, 152)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(55, 13)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "Rge:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtRgeHeader
        '
        Me.txtRgeHeader.Location = New System.Drawing.Point(74, 149)
        Me.txtRgeHeader.Name = "txtRgeHeader"
        Me.txtRgeHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtRgeHeader.TabIndex = 10
        '
        'txtTwpHeader
        '
        Me.txtTwpHeader.Location = New System.Drawing.Point(74, 123)
        Me.txtTwpHeader.Name = "txtTwpHeader"
        Me.txtTwpHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtTwpHeader.TabIndex = 9
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(16, 126)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "Twp:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(16, 100)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Sub:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSubHeader
        '
        Me.txtSubHeader.Location = New System.Drawing.Point(74, 97)
        Me.txtSubHeader.Name = "txtSubHeader"
        Me.txtSubHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtSubHeader.TabIndex = 6
        '
        'txtCityHeader
        '
        Me.txtCityHeader.Location = New System.Drawing.Point(74, 71)
        Me.txtCityHeader.Name = "txtCityHeader"
        Me.txtCityHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtCityHeader.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(16, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "City:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Block:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBlockHeader
        '
        Me.txtBlockHeader.Location = New System.Drawing.Point(74, 45)
        Me.txtBlockHeader.Name = "txtBlockHeader"
        Me.txtBlockHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBlockHeader.TabIndex = 2
        '
        'txtLotHeader
        '
        Me.txtLotHeader.Location = New System.Drawing.Point(74, 19)
        Me.txtLotHeader.Name = "txtLotHeader"
        Me.txtLotHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtLotHeader.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Lot:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'gbLegal
        '
        Me.gbLegal.Controls.Add(Me.lblPTCustom3)
        Me.gbLegal.Controls.Add(Me.lblPTCustom2)
        Me.gbLegal.Controls.Add(Me.lblPTCustom1)
        Me.gbLegal.Controls.Add(Me.lblNotes)
        Me.gbLegal.Controls.Add(Me.lblLegal)
        Me.gbLegal.Controls.Add(Me.lblSec)
        Me.gbLegal.Controls.Add(Me.lblRge)
        Me.gbLegal.Controls.Add(Me.lblTwp)
        Me.gbLegal.Controls.Add(Me.lblSub)
        Me.gbLegal.Controls.Add(Me.lblCity)
        Me.gbLegal.Controls.Add(Me.lblBlock)
        Me.gbLegal.Controls.Add(Me.lblLot)
        Me.gbLegal.Controls.Add(Me.Label9)
        Me.gbLegal.Controls.Add(Me.txtLegalFormat)
        Me.gbLegal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.gbLegal.Location = New System.Drawing.Point(26, 189)
        Me.gbLegal.Name = "gbLegal"
        Me.gbLegal.Size = New System.Drawing.Size(372, 160)
        Me.gbLegal.TabIndex = 14
        Me.gbLegal.TabStop = False
        Me.gbLegal.Text = "Legal Format"
        '
        'lblPTCustom3
        '
        Me.lblPTCustom3.AutoSize = True
        Me.lblPTCustom3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPTCustom3.Location = New System.Drawing.Point(134, 74)
        Me.lblPTCustom3.Name = "lblPTCustom3"
        Me.lblPTCustom3.Size = New System.Drawing.Size(55, 15)
        Me.lblPTCustom3.TabIndex = 20
        Me.lblPTCustom3.Text = "[custom3]"
        Me.lblPTCustom3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPTCustom2
        '
        Me.lblPTCustom2.AutoSize = True
        Me.lblPTCustom2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPTCustom2.Location = New System.Drawing.Point(74, 74)
        Me.lblPTCustom2.Name = "lblPTCustom2"
        Me.lblPTCustom2.Size = New System.Drawing.Size(55, 15)
        Me.lblPTCustom2.TabIndex = 19
        Me.lblPTCustom2.Text = "[custom2]"
        Me.lblPTCustom2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPTCustom1
        '
        Me.lblPTCustom1.AutoSize = True
        Me.lblPTCustom1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPTCustom1.Location = New System.Drawing.Point(12, 74)
        Me.lblPTCustom1.Name = "lblPTCustom1"
        Me.lblPTCustom1.Size = New System.Drawing.Size(55, 15)
        Me.lblPTCustom1.TabIndex = 18
        Me.lblPTCustom1.Text = "[custom1]"
        Me.lblPTCustom1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblNotes.Location = New System.Drawing.Point(321, 52)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(41, 15)
        Me.lblNotes.TabIndex = 17
        Me.lblNotes.Text = "[notes]"
        Me.lblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLegal
        '
        Me.lblLegal.AutoSize = True
        Me.lblLegal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLegal.Location = New System.Drawing.Point(278, 52)
        Me.lblLegal.Name = "lblLegal"
        Me.lblLegal.Size = New System.Drawing.Size(37, 15)
        Me.lblLegal.TabIndex = 16
        Me.lblLegal.Text = "[legal]"
        Me.lblLegal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSec
        '
        Me.lblSec.AutoSize = True
        Me.lblSec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSec.Location = New System.Drawing.Point(240, 52)
        Me.lblSec.Name = "lblSec"
        Me.lblSec.Size = New System.Drawing.Size(32, 15)
        Me.lblSec.TabIndex = 15
        Me.lblSec.Text = "[sec]"
        Me.lblSec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRge
        '
        Me.lblRge.AutoSize = True
        Me.lblRge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRge.Location = New System.Drawing.Point(204, 52)
        Me.lblRge.Name = "lblRge"
        Me.lblRge.Size = New System.Drawing.Size(30, 15)
        Me.lblRge.TabIndex = 14
        Me.lblRge.Text = "[rge]"
        Me.lblRge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTwp
        '
        Me.lblTwp.AutoSize = True
        Me.lblTwp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTwp.Location = New System.Drawing.Point(166, 52)
        Me.lblTwp.Name = "lblTwp"
        Me.lblTwp.Size = New System.Drawing.Size(32, 15)
        Me.lblTwp.TabIndex = 13
        Me.lblTwp.Text = "[twp]"
        Me.lblTwp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSub
        '
        Me.lblSub.AutoSize = True
        Me.lblSub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSub.Location = New System.Drawing.Point(128, 52)
        Me.lblSub.Name = "lblSub"
        Me.lblSub.Size = New System.Drawing.Size(32, 15)
        Me.lblSub.TabIndex = 12
        Me.lblSub.Text = "[sub]"
        Me.lblSub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCity.Location = New System.Drawing.Point(92, 52)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(31, 15)
        Me.lblCity.TabIndex = 11
        Me.lblCity.Text = "[city]"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBlock
        '
        Me.lblBlock.AutoSize = True
        Me.lblBlock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBlock.Location = New System.Drawing.Point(44, 52)
        Me.lblBlock.Name = "lblBlock"
        Me.lblBlock.Size = New System.Drawing.Size(41, 15)
        Me.lblBlock.TabIndex = 10
        Me.lblBlock.Text = "[block]"
        Me.lblBlock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLot
        '
        Me.lblLot.AutoSize = True
        Me.lblLot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLot.Location = New System.Drawing.Point(12, 52)
        Me.lblLot.Name = "lblLot"
        Me.lblLot.Size = New System.Drawing.Size(26, 15)
        Me.lblLot.TabIndex = 9
        Me.lblLot.Text = "[lot]"
        Me.lblLot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(9, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(356, 59)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'txtLegalFormat
        '
        Me.txtLegalFormat.Location = New System.Drawing.Point(12, 19)
        Me.txtLegalFormat.Name = "txtLegalFormat"
        Me.txtLegalFormat.Size = New System.Drawing.Size(350, 21)
        Me.txtLegalFormat.TabIndex = 7
        '
        'txtSequence
        '
        Me.txtSequence.Location = New System.Drawing.Point(26, 114)
        Me.txtSequence.Name = "txtSequence"
        Me.txtSequence.Size = New System.Drawing.Size(350, 21)
        Me.txtSequence.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Next available incremental:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(26, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Format:"
        '
        'tpDeedClasses
        '
        Me.tpDeedClasses.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpDeedClasses.Appearance.PageClient.Options.UseFont = True
        Me.tpDeedClasses.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpDeedClasses.Controls.Add(Me.OptionHeader11)
        Me.tpDeedClasses.Controls.Add(Me.Label83)
        Me.tpDeedClasses.Controls.Add(Me.Label82)
        Me.tpDeedClasses.Controls.Add(Me.cboScheduleBmh)
        Me.tpDeedClasses.Controls.Add(Me.cboScheduleAmh)
        Me.tpDeedClasses.Controls.Add(Me.cboFullConsiderationMh)
        Me.tpDeedClasses.Controls.Add(Me.cboExemptMh)
        Me.tpDeedClasses.Controls.Add(Me.txtBxAdditionalDesc)
        Me.tpDeedClasses.Controls.Add(Me.Label12)
        Me.tpDeedClasses.Controls.Add(Me.cboScheduleBx)
        Me.tpDeedClasses.Controls.Add(Me.Label40)
        Me.tpDeedClasses.Controls.Add(Me.cboScheduleA)
        Me.tpDeedClasses.Controls.Add(Me.Label39)
        Me.tpDeedClasses.Controls.Add(Me.cboFullConsideration)
        Me.tpDeedClasses.Controls.Add(Me.Label38)
        Me.tpDeedClasses.Controls.Add(Me.cboExempt)
        Me.tpDeedClasses.Controls.Add(Me.Label37)
        Me.tpDeedClasses.Controls.Add(Me.gbBxHeadings)
        Me.tpDeedClasses.Controls.Add(Me.gbBxLegal)
        Me.tpDeedClasses.Name = "tpDeedClasses"
        Me.tpDeedClasses.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tpDeedClasses.Size = New System.Drawing.Size(676, 389)
        Me.tpDeedClasses.Tag = "GradientNavigationButton8"
        Me.tpDeedClasses.Text = "Deed Classes"
        '
        'OptionHeader11
        '
        Me.OptionHeader11.Caption = "Deed Classes"
        Me.OptionHeader11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader11.Location = New System.Drawing.Point(9, 22)
        Me.OptionHeader11.Name = "OptionHeader11"
        Me.OptionHeader11.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader11.TabIndex = 47
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(120, 54)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(109, 13)
        Me.Label83.TabIndex = 46
        Me.Label83.Text = "Manufactured Homes"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.Location = New System.Drawing.Point(27, 53)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(38, 13)
        Me.Label82.TabIndex = 45
        Me.Label82.Text = "Deeds"
        '
        'cboScheduleBmh
        '
        Me.cboScheduleBmh.FormattingEnabled = True
        Me.cboScheduleBmh.Location = New System.Drawing.Point(124, 156)
        Me.cboScheduleBmh.Name = "cboScheduleBmh"
        Me.cboScheduleBmh.Size = New System.Drawing.Size(94, 21)
        Me.cboScheduleBmh.TabIndex = 23
        '
        'cboScheduleAmh
        '
        Me.cboScheduleAmh.FormattingEnabled = True
        Me.cboScheduleAmh.Location = New System.Drawing.Point(124, 127)
        Me.cboScheduleAmh.Name = "cboScheduleAmh"
        Me.cboScheduleAmh.Size = New System.Drawing.Size(94, 21)
        Me.cboScheduleAmh.TabIndex = 20
        '
        'cboFullConsiderationMh
        '
        Me.cboFullConsiderationMh.FormattingEnabled = True
        Me.cboFullConsiderationMh.Location = New System.Drawing.Point(124, 100)
        Me.cboFullConsiderationMh.Name = "cboFullConsiderationMh"
        Me.cboFullConsiderationMh.Size = New System.Drawing.Size(94, 21)
        Me.cboFullConsiderationMh.TabIndex = 17
        '
        'cboExemptMh
        '
        Me.cboExemptMh.FormattingEnabled = True
        Me.cboExemptMh.Location = New System.Drawing.Point(124, 74)
        Me.cboExemptMh.Name = "cboExemptMh"
        Me.cboExemptMh.Size = New System.Drawing.Size(94, 21)
        Me.cboExemptMh.TabIndex = 14
        '
        'txtBxAdditionalDesc
        '
        Me.txtBxAdditionalDesc.Location = New System.Drawing.Point(26, 201)
        Me.txtBxAdditionalDesc.MaxLength = 60
        Me.txtBxAdditionalDesc.Name = "txtBxAdditionalDesc"
        Me.txtBxAdditionalDesc.Size = New System.Drawing.Size(350, 21)
        Me.txtBxAdditionalDesc.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(26, 185)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(183, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Additional land descriptions message:"
        '
        'cboScheduleBx
        '
        Me.cboScheduleBx.FormattingEnabled = True
        Me.cboScheduleBx.Location = New System.Drawing.Point(26, 155)
        Me.cboScheduleBx.Name = "cboScheduleBx"
        Me.cboScheduleBx.Size = New System.Drawing.Size(94, 21)
        Me.cboScheduleBx.TabIndex = 22
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(228, 158)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(102, 13)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "= Schedule Bx/Bmh"
        '
        'cboScheduleA
        '
        Me.cboScheduleA.FormattingEnabled = True
        Me.cboScheduleA.Location = New System.Drawing.Point(26, 127)
        Me.cboScheduleA.Name = "cboScheduleA"
        Me.cboScheduleA.Size = New System.Drawing.Size(94, 21)
        Me.cboScheduleA.TabIndex = 19
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(228, 130)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(97, 13)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "= Schedule A/Amh"
        '
        'cboFullConsideration
        '
        Me.cboFullConsideration.FormattingEnabled = True
        Me.cboFullConsideration.Location = New System.Drawing.Point(26, 100)
        Me.cboFullConsideration.Name = "cboFullConsideration"
        Me.cboFullConsideration.Size = New System.Drawing.Size(94, 21)
        Me.cboFullConsideration.TabIndex = 16
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(228, 102)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(99, 13)
        Me.Label38.TabIndex = 15
        Me.Label38.Text = "= Full Consideration"
        '
        'cboExempt
        '
        Me.cboExempt.FormattingEnabled = True
        Me.cboExempt.Location = New System.Drawing.Point(26, 72)
        Me.cboExempt.Name = "cboExempt"
        Me.cboExempt.Size = New System.Drawing.Size(94, 21)
        Me.cboExempt.TabIndex = 13
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(228, 75)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(172, 13)
        Me.Label37.TabIndex = 12
        Me.Label37.Text = "= Exempted from Full Consideration"
        '
        'gbBxHeadings
        '
        Me.gbBxHeadings.Controls.Add(Me.txtBxNotesHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label50)
        Me.gbBxHeadings.Controls.Add(Me.txtBxLegalHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label49)
        Me.gbBxHeadings.Controls.Add(Me.txtBxSecHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label48)
        Me.gbBxHeadings.Controls.Add(Me.txtBxRgeHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label47)
        Me.gbBxHeadings.Controls.Add(Me.txtBxTwpHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label46)
        Me.gbBxHeadings.Controls.Add(Me.txtBxSubHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label45)
        Me.gbBxHeadings.Controls.Add(Me.txtBxCityHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label44)
        Me.gbBxHeadings.Controls.Add(Me.txtBxBlockHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label43)
        Me.gbBxHeadings.Controls.Add(Me.txtBxLotHeader)
        Me.gbBxHeadings.Controls.Add(Me.Label42)
        Me.gbBxHeadings.Location = New System.Drawing.Point(418, 53)
        Me.gbBxHeadings.Name = "gbBxHeadings"
        Me.gbBxHeadings.Size = New System.Drawing.Size(190, 261)
        Me.gbBxHeadings.TabIndex = 24
        Me.gbBxHeadings.TabStop = False
        Me.gbBxHeadings.Text = "Legal Description Field Headings"
        '
        'txtBxNotesHeader
        '
        Me.txtBxNotesHeader.Location = New System.Drawing.Point(56, 227)
        Me.txtBxNotesHeader.Name = "txtBxNotesHeader"
        Me.txtBxNotesHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxNotesHeader.TabIndex = 17
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(12, 230)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(38, 13)
        Me.Label50.TabIndex = 16
        Me.Label50.Text = "Notes:"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBxLegalHeader
        '
        Me.txtBxLegalHeader.Location = New System.Drawing.Point(56, 201)
        Me.txtBxLegalHeader.Name = "txtBxLegalHeader"
        Me.txtBxLegalHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxLegalHeader.TabIndex = 15
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(12, 204)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(38, 13)
        Me.Label49.TabIndex = 14
        Me.Label49.Text = "Legal:"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBxSecHeader
        '
        Me.txtBxSecHeader.Location = New System.Drawing.Point(56, 175)
        Me.txtBxSecHeader.Name = "txtBxSecHeader"
        Me.txtBxSecHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxSecHeader.TabIndex = 13
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(12, 178)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(38, 13)
        Me.Label48.TabIndex = 12
        Me.Label48.Text = "Sec:"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBxRgeHeader
        '
        Me.txtBxRgeHeader.Location = New System.Drawing.Point(56, 149)
        Me.txtBxRgeHeader.Name = "txtBxRgeHeader"
        Me.txtBxRgeHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxRgeHeader.TabIndex = 11
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(12, 152)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(38, 13)
        Me.Label47.TabIndex = 10
        Me.Label47.Text = "Rge:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBxTwpHeader
        '
        Me.txtBxTwpHeader.Location = New System.Drawing.Point(56, 123)
        Me.txtBxTwpHeader.Name = "txtBxTwpHeader"
        Me.txtBxTwpHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxTwpHeader.TabIndex = 9
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(12, 126)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(38, 13)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "Twp:"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBxSubHeader
        '
        Me.txtBxSubHeader.Location = New System.Drawing.Point(56, 97)
        Me.txtBxSubHeader.Name = "txtBxSubHeader"
        Me.txtBxSubHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxSubHeader.TabIndex = 7
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(12, 100)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(38, 13)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "Sub:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBxCityHeader
        '
        Me.txtBxCityHeader.Location = New System.Drawing.Point(56, 71)
        Me.txtBxCityHeader.Name = "txtBxCityHeader"
        Me.txtBxCityHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxCityHeader.TabIndex = 5
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(12, 74)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(38, 13)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "City:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBxBlockHeader
        '
        Me.txtBxBlockHeader.Location = New System.Drawing.Point(56, 45)
        Me.txtBxBlockHeader.Name = "txtBxBlockHeader"
        Me.txtBxBlockHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxBlockHeader.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(12, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(38, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Block:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBxLotHeader
        '
        Me.txtBxLotHeader.Location = New System.Drawing.Point(56, 19)
        Me.txtBxLotHeader.Name = "txtBxLotHeader"
        Me.txtBxLotHeader.Size = New System.Drawing.Size(124, 21)
        Me.txtBxLotHeader.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(12, 22)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(38, 13)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Lot:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'gbBxLegal
        '
        Me.gbBxLegal.Controls.Add(Me.lblBxCustom3)
        Me.gbBxLegal.Controls.Add(Me.lblBxCustom2)
        Me.gbBxLegal.Controls.Add(Me.lblBxCustom1)
        Me.gbBxLegal.Controls.Add(Me.lblBxNotes)
        Me.gbBxLegal.Controls.Add(Me.lblBxLegal)
        Me.gbBxLegal.Controls.Add(Me.lblBxSec)
        Me.gbBxLegal.Controls.Add(Me.lblBxRge)
        Me.gbBxLegal.Controls.Add(Me.lblBxTwp)
        Me.gbBxLegal.Controls.Add(Me.lblBxSub)
        Me.gbBxLegal.Controls.Add(Me.lblBxCity)
        Me.gbBxLegal.Controls.Add(Me.lblBxBlock)
        Me.gbBxLegal.Controls.Add(Me.lblBxLot)
        Me.gbBxLegal.Controls.Add(Me.Label41)
        Me.gbBxLegal.Controls.Add(Me.txtBxLegalFormat)
        Me.gbBxLegal.Location = New System.Drawing.Point(14, 227)
        Me.gbBxLegal.Name = "gbBxLegal"
        Me.gbBxLegal.Size = New System.Drawing.Size(372, 160)
        Me.gbBxLegal.TabIndex = 25
        Me.gbBxLegal.TabStop = False
        Me.gbBxLegal.Text = "Legal Format"
        '
        'lblBxCustom3
        '
        Me.lblBxCustom3.AutoSize = True
        Me.lblBxCustom3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxCustom3.Location = New System.Drawing.Point(135, 76)
        Me.lblBxCustom3.Name = "lblBxCustom3"
        Me.lblBxCustom3.Size = New System.Drawing.Size(55, 15)
        Me.lblBxCustom3.TabIndex = 13
        Me.lblBxCustom3.Text = "[custom3]"
        Me.lblBxCustom3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxCustom2
        '
        Me.lblBxCustom2.AutoSize = True
        Me.lblBxCustom2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxCustom2.Location = New System.Drawing.Point(74, 76)
        Me.lblBxCustom2.Name = "lblBxCustom2"
        Me.lblBxCustom2.Size = New System.Drawing.Size(55, 15)
        Me.lblBxCustom2.TabIndex = 12
        Me.lblBxCustom2.Text = "[custom2]"
        Me.lblBxCustom2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxCustom1
        '
        Me.lblBxCustom1.AutoSize = True
        Me.lblBxCustom1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxCustom1.Location = New System.Drawing.Point(14, 76)
        Me.lblBxCustom1.Name = "lblBxCustom1"
        Me.lblBxCustom1.Size = New System.Drawing.Size(55, 15)
        Me.lblBxCustom1.TabIndex = 11
        Me.lblBxCustom1.Text = "[custom1]"
        Me.lblBxCustom1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxNotes
        '
        Me.lblBxNotes.AutoSize = True
        Me.lblBxNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxNotes.Location = New System.Drawing.Point(322, 54)
        Me.lblBxNotes.Name = "lblBxNotes"
        Me.lblBxNotes.Size = New System.Drawing.Size(41, 15)
        Me.lblBxNotes.TabIndex = 10
        Me.lblBxNotes.Text = "[notes]"
        Me.lblBxNotes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxLegal
        '
        Me.lblBxLegal.AutoSize = True
        Me.lblBxLegal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxLegal.Location = New System.Drawing.Point(279, 54)
        Me.lblBxLegal.Name = "lblBxLegal"
        Me.lblBxLegal.Size = New System.Drawing.Size(37, 15)
        Me.lblBxLegal.TabIndex = 9
        Me.lblBxLegal.Text = "[legal]"
        Me.lblBxLegal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxSec
        '
        Me.lblBxSec.AutoSize = True
        Me.lblBxSec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxSec.Location = New System.Drawing.Point(242, 54)
        Me.lblBxSec.Name = "lblBxSec"
        Me.lblBxSec.Size = New System.Drawing.Size(32, 15)
        Me.lblBxSec.TabIndex = 8
        Me.lblBxSec.Text = "[sec]"
        Me.lblBxSec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxRge
        '
        Me.lblBxRge.AutoSize = True
        Me.lblBxRge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxRge.Location = New System.Drawing.Point(206, 54)
        Me.lblBxRge.Name = "lblBxRge"
        Me.lblBxRge.Size = New System.Drawing.Size(30, 15)
        Me.lblBxRge.TabIndex = 7
        Me.lblBxRge.Text = "[rge]"
        Me.lblBxRge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxTwp
        '
        Me.lblBxTwp.AutoSize = True
        Me.lblBxTwp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxTwp.Location = New System.Drawing.Point(166, 54)
        Me.lblBxTwp.Name = "lblBxTwp"
        Me.lblBxTwp.Size = New System.Drawing.Size(32, 15)
        Me.lblBxTwp.TabIndex = 6
        Me.lblBxTwp.Text = "[twp]"
        Me.lblBxTwp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxSub
        '
        Me.lblBxSub.AutoSize = True
        Me.lblBxSub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxSub.Location = New System.Drawing.Point(129, 54)
        Me.lblBxSub.Name = "lblBxSub"
        Me.lblBxSub.Size = New System.Drawing.Size(32, 15)
        Me.lblBxSub.TabIndex = 5
        Me.lblBxSub.Text = "[sub]"
        Me.lblBxSub.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxCity
        '
        Me.lblBxCity.AutoSize = True
        Me.lblBxCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxCity.Location = New System.Drawing.Point(92, 54)
        Me.lblBxCity.Name = "lblBxCity"
        Me.lblBxCity.Size = New System.Drawing.Size(31, 15)
        Me.lblBxCity.TabIndex = 4
        Me.lblBxCity.Text = "[city]"
        Me.lblBxCity.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxBlock
        '
        Me.lblBxBlock.AutoSize = True
        Me.lblBxBlock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxBlock.Location = New System.Drawing.Point(45, 54)
        Me.lblBxBlock.Name = "lblBxBlock"
        Me.lblBxBlock.Size = New System.Drawing.Size(41, 15)
        Me.lblBxBlock.TabIndex = 3
        Me.lblBxBlock.Text = "[block]"
        Me.lblBxBlock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBxLot
        '
        Me.lblBxLot.AutoSize = True
        Me.lblBxLot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBxLot.Location = New System.Drawing.Point(14, 54)
        Me.lblBxLot.Name = "lblBxLot"
        Me.lblBxLot.Size = New System.Drawing.Size(26, 15)
        Me.lblBxLot.TabIndex = 2
        Me.lblBxLot.Text = "[lot]"
        Me.lblBxLot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(10, 102)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(352, 56)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = resources.GetString("Label41.Text")
        '
        'txtBxLegalFormat
        '
        Me.txtBxLegalFormat.Location = New System.Drawing.Point(14, 19)
        Me.txtBxLegalFormat.Name = "txtBxLegalFormat"
        Me.txtBxLegalFormat.Size = New System.Drawing.Size(350, 21)
        Me.txtBxLegalFormat.TabIndex = 0
        '
        'tpReports
        '
        Me.tpReports.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tpReports.Appearance.PageClient.Options.UseFont = True
        Me.tpReports.AutoScroll = True
        Me.tpReports.AutoScrollMargin = New System.Drawing.Size(0, 20)
        Me.tpReports.Controls.Add(Me.CheckBoxRevenueSummaryShowCertification)
        Me.tpReports.Controls.Add(Me.GroupBoxRevenueSummaryCustomization)
        Me.tpReports.Controls.Add(Me.GroupBoxRevenueSummaryAccountGroupTags)
        Me.tpReports.Controls.Add(Me.GroupBoxRevenueSummaryCalculations)
        Me.tpReports.Controls.Add(Me.OptionHeaderRevenueSummaryOptions)
        Me.tpReports.Controls.Add(Me.OptionHeader13)
        Me.tpReports.Controls.Add(Me.OptionHeader12)
        Me.tpReports.Controls.Add(Me.txtLienDisclaimer)
        Me.tpReports.Controls.Add(Me.txtLocDisclaimer)
        Me.tpReports.Controls.Add(Me.Label70)
        Me.tpReports.Controls.Add(Me.Label69)
        Me.tpReports.Controls.Add(Me.chkShowLienDisclaimer)
        Me.tpReports.Controls.Add(Me.chkSendLabelSize)
        Me.tpReports.Controls.Add(Me.txtStatementMemo)
        Me.tpReports.Controls.Add(Me.Label54)
        Me.tpReports.Controls.Add(Me.txtFNRDisclaimer)
        Me.tpReports.Controls.Add(Me.Label28)
        Me.tpReports.Controls.Add(Me.chkShowLocDisclaimer)
        Me.tpReports.Controls.Add(Me.cboDefaultReturnLabel)
        Me.tpReports.Controls.Add(Me.cboDefaultDocLabel)
        Me.tpReports.Controls.Add(Me.Label19)
        Me.tpReports.Controls.Add(Me.Label14)
        Me.tpReports.Name = "tpReports"
        Me.tpReports.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tpReports.Size = New System.Drawing.Size(676, 389)
        Me.tpReports.Tag = "GradientNavigationButton2"
        Me.tpReports.Text = "Report Options"
        '
        'GroupBoxRevenueSummaryCustomization
        '
        Me.GroupBoxRevenueSummaryCustomization.Controls.Add(Me.TextBoxRevenueSummaryReportTitle)
        Me.GroupBoxRevenueSummaryCustomization.Controls.Add(Me.Label89)
        Me.GroupBoxRevenueSummaryCustomization.Location = New System.Drawing.Point(9, 689)
        Me.GroupBoxRevenueSummaryCustomization.Name = "GroupBoxRevenueSummaryCustomization"
        Me.GroupBoxRevenueSummaryCustomization.Size = New System.Drawing.Size(501, 64)
        Me.GroupBoxRevenueSummaryCustomization.TabIndex = 95
        Me.GroupBoxRevenueSummaryCustomization.TabStop = False
        Me.GroupBoxRevenueSummaryCustomization.Text = "Report Customization"
        '
        'TextBoxRevenueSummaryReportTitle
        '
        Me.TextBoxRevenueSummaryReportTitle.Location = New System.Drawing.Point(7, 34)
        Me.TextBoxRevenueSummaryReportTitle.MaxLength = 100
        Me.TextBoxRevenueSummaryReportTitle.Name = "TextBoxRevenueSummaryReportTitle"
        Me.TextBoxRevenueSummaryReportTitle.Size = New System.Drawing.Size(488, 21)
    End Sub

End Class
End Namespace
