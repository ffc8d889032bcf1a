Namespace BrateNo
Partial Class frmDocument
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        '
        'DeathDeathDatePicker
        '
        Me.DeathDeathDatePicker.DefaultDate = Nothing
        Me.DeathDeathDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeathDeathDatePicker.Location = New System.Drawing.Point(6, 62)
        Me.DeathDeathDatePicker.Name = "DeathDeathDatePicker"
        Me.DeathDeathDatePicker.Size = New System.Drawing.Size(115, 20)
        Me.DeathDeathDatePicker.TabIndex = 4
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 90)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 13)
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "SSN:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.DeathReturnEditButton)
        Me.GroupBox4.Controls.Add(Me.DeathReturnToLabel)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 341)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(369, 95)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Return To"
        '
        'DeathReturnEditButton
        '
        Me.DeathReturnEditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeathReturnEditButton.Location = New System.Drawing.Point(288, 66)
        Me.DeathReturnEditButton.Name = "DeathReturnEditButton"
        Me.DeathReturnEditButton.Size = New System.Drawing.Size(75, 23)
        Me.DeathReturnEditButton.TabIndex = 16
        Me.DeathReturnEditButton.Text = "Edit..."
        Me.DeathReturnEditButton.UseVisualStyleBackColor = True
        '
        'DeathReturnToLabel
        '
        Me.DeathReturnToLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeathReturnToLabel.Location = New System.Drawing.Point(16, 16)
        Me.DeathReturnToLabel.Name = "DeathReturnToLabel"
        Me.DeathReturnToLabel.Size = New System.Drawing.Size(337, 54)
        Me.DeathReturnToLabel.TabIndex = 0
        Me.DeathReturnToLabel.UseMnemonic = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 46)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(77, 13)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "Date of Death:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(234, 90)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(78, 13)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "Father's Name:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(90, 90)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(81, 13)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Mother's Name:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(252, 46)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(69, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Date of Birth:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(321, 4)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(36, 13)
        Me.Label57.TabIndex = 48
        Me.Label57.Text = "Suffix:"
        '
        'tabConcealedLicense
        '
        Me.tabConcealedLicense.Controls.Add(Me.ConcealedLicenseTabControl1)
        Me.tabConcealedLicense.Name = "tabConcealedLicense"
        Me.tabConcealedLicense.PageVisible = False
        Me.tabConcealedLicense.Size = New System.Drawing.Size(378, 462)
        Me.tabConcealedLicense.TabStop = True
        Me.tabConcealedLicense.Text = "Pistol License"
        '
        'ConcealedLicenseTabControl1
        '
        Me.ConcealedLicenseTabControl1.CurrentConcealedLicense = Nothing
        Me.ConcealedLicenseTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConcealedLicenseTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.ConcealedLicenseTabControl1.Name = "ConcealedLicenseTabControl1"
        Me.ConcealedLicenseTabControl1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ConcealedLicenseTabControl1.Size = New System.Drawing.Size(378, 462)
        Me.ConcealedLicenseTabControl1.TabIndex = 0
        '
        'tabBusinessRegistration
        '
        Me.tabBusinessRegistration.Controls.Add(Me.BusinessRegistrationTabControl1)
        Me.tabBusinessRegistration.Name = "tabBusinessRegistration"
        Me.tabBusinessRegistration.PageVisible = False
        Me.tabBusinessRegistration.Size = New System.Drawing.Size(378, 462)
        Me.tabBusinessRegistration.TabStop = True
        Me.tabBusinessRegistration.Text = "Business Reg"
        '
        'BusinessRegistrationTabControl1
        '
        Me.BusinessRegistrationTabControl1.CurrentBusinessRegistration = Nothing
        Me.BusinessRegistrationTabControl1.CurrentOwners = Nothing
        Me.BusinessRegistrationTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BusinessRegistrationTabControl1.IsCancelling = False
        Me.BusinessRegistrationTabControl1.IsSaving = False
        Me.BusinessRegistrationTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.BusinessRegistrationTabControl1.Name = "BusinessRegistrationTabControl1"
        Me.BusinessRegistrationTabControl1.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BusinessRegistrationTabControl1.Size = New System.Drawing.Size(378, 462)
        Me.BusinessRegistrationTabControl1.TabIndex = 0
        '
        'tabFees
        '
        Me.tabFees.Controls.Add(Me.lblAmountPaid)
        Me.tabFees.Controls.Add(Me.Label27)
        Me.tabFees.Controls.Add(Me.lblTotalFees)
        Me.tabFees.Controls.Add(Me.Label23)
        Me.tabFees.Controls.Add(Me.linkViewReceipt)
        Me.tabFees.Controls.Add(Me.GroupBox3)
        Me.tabFees.Controls.Add(Me.GroupBox2)
        Me.tabFees.Controls.Add(Me.GroupBox1)
        Me.tabFees.Controls.Add(Me.lvwFees)
        Me.tabFees.Name = "tabFees"
        Me.tabFees.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tabFees.Size = New System.Drawing.Size(378, 462)
        Me.tabFees.TabStop = True
        Me.tabFees.Text = "Fees"
        '
        'lblAmountPaid
        '
        Me.lblAmountPaid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblAmountPaid.Location = New System.Drawing.Point(99, 138)
        Me.lblAmountPaid.Name = "lblAmountPaid"
        Me.lblAmountPaid.Size = New System.Drawing.Size(120, 16)
        Me.lblAmountPaid.TabIndex = 8
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 138)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(82, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Amount Paid:"
        '
        'lblTotalFees
        '
        Me.lblTotalFees.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalFees.Location = New System.Drawing.Point(99, 120)
        Me.lblTotalFees.Name = "lblTotalFees"
        Me.lblTotalFees.Size = New System.Drawing.Size(120, 16)
        Me.lblTotalFees.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 120)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Total Fees:"
        '
        'linkViewReceipt
        '
        Me.linkViewReceipt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkViewReceipt.Location = New System.Drawing.Point(284, 115)
        Me.linkViewReceipt.Name = "linkViewReceipt"
        Me.linkViewReceipt.Size = New System.Drawing.Size(88, 16)
        Me.linkViewReceipt.TabIndex = 1
        Me.linkViewReceipt.TabStop = True
        Me.linkViewReceipt.Text = "&View Receipt..."
        Me.linkViewReceipt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.txtReceivedFrom)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 392)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(366, 66)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Received From"
        '
        'txtReceivedFrom
        '
        Me.txtReceivedFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReceivedFrom.Location = New System.Drawing.Point(14, 28)
        Me.txtReceivedFrom.MaxLength = 50
        Me.txtReceivedFrom.Name = "txtReceivedFrom"
        Me.txtReceivedFrom.Size = New System.Drawing.Size(336, 21)
        Me.txtReceivedFrom.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ReturnLabelsBatchCheckBox)
        Me.GroupBox2.Controls.Add(Me.btnEditReturnTo)
        Me.GroupBox2.Controls.Add(Me.lblReturnTo)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 276)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(366, 107)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Return To"
        '
        'ReturnLabelsBatchCheckBox
        '
        Me.ReturnLabelsBatchCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReturnLabelsBatchCheckBox.AutoSize = True
        Me.ReturnLabelsBatchCheckBox.Location = New System.Drawing.Point(33, 82)
        Me.ReturnLabelsBatchCheckBox.Name = "ReturnLabelsBatchCheckBox"
        Me.ReturnLabelsBatchCheckBox.Size = New System.Drawing.Size(198, 17)
        Me.ReturnLabelsBatchCheckBox.TabIndex = 36
        Me.ReturnLabelsBatchCheckBox.Text = "Print Return Labels in Batch Process"
        Me.ReturnLabelsBatchCheckBox.UseVisualStyleBackColor = True
        '
        'btnEditReturnTo
        '
        Me.btnEditReturnTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditReturnTo.Location = New System.Drawing.Point(285, 78)
        Me.btnEditReturnTo.Name = "btnEditReturnTo"
        Me.btnEditReturnTo.Size = New System.Drawing.Size(75, 23)
        Me.btnEditReturnTo.TabIndex = 1
        Me.btnEditReturnTo.Text = "Edit..."
        Me.btnEditReturnTo.UseVisualStyleBackColor = True
        '
        'lblReturnTo
        '
        Me.lblReturnTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReturnTo.Location = New System.Drawing.Point(16, 24)
        Me.lblReturnTo.Name = "lblReturnTo"
        Me.lblReturnTo.Size = New System.Drawing.Size(334, 56)
        Me.lblReturnTo.TabIndex = 0
        Me.lblReturnTo.UseMnemonic = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblCustomer)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 172)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 96)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Customer"
        '
        'lblCustomer
        '
        Me.lblCustomer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustomer.Location = New System.Drawing.Point(16, 24)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(334, 56)
        Me.lblCustomer.TabIndex = 0
        Me.lblCustomer.UseMnemonic = False
        '
        'lvwFees
        '
        Me.lvwFees.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwFees.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Item, Me.Fee})
        Me.lvwFees.GridLines = True
        Me.lvwFees.Location = New System.Drawing.Point(6, 3)
        Me.lvwFees.Name = "lvwFees"
        Me.lvwFees.Size = New System.Drawing.Size(366, 109)
        Me.lvwFees.TabIndex = 0
        Me.lvwFees.UseCompatibleStateImageBehavior = False
        Me.lvwFees.View = System.Windows.Forms.View.Details
        '
        'Item
        '
        Me.Item.Text = "Item"
        Me.Item.Width = 165
        '
        'Fee
        '
        Me.Fee.Text = "Fee"
        Me.Fee.Width = 90
        '
        'tabRelating
        '
        Me.tabRelating.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tabRelating.Appearance.PageClient.Options.UseFont = True
        Me.tabRelating.Controls.Add(Me.lblRelatedFromCount)
        Me.tabRelating.Controls.Add(Me.lblRelatedToCount)
        Me.tabRelating.Controls.Add(Me.btnRelatedNew)
        Me.tabRelating.Controls.Add(Me.btnRelatedDelete)
        Me.tabRelating.Controls.Add(Me.btnRelatedEdit)
        Me.tabRelating.Controls.Add(Me.btnRelatedMoveDown)
        Me.tabRelating.Controls.Add(Me.btnRelatedMoveUp)
        Me.tabRelating.Controls.Add(Me.lvwRelateFrom)
        Me.tabRelating.Controls.Add(Me.Label2)
        Me.tabRelating.Controls.Add(Me.Label1)
        Me.tabRelating.Controls.Add(Me.lvwRelateTo)
        Me.tabRelating.Name = "tabRelating"
        Me.tabRelating.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.tabRelating.Size = New System.Drawing.Size(378, 462)
        Me.tabRelating.TabStop = True
        Me.tabRelating.Text = "Relating"
        '
        'lblRelatedFromCount
        '
        Me.lblRelatedFromCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRelatedFromCount.Location = New System.Drawing.Point(7, 437)
        Me.lblRelatedFromCount.Name = "lblRelatedFromCount"
        Me.lblRelatedFromCount.Size = New System.Drawing.Size(90, 23)
        Me.lblRelatedFromCount.TabIndex = 9
        '
        'lblRelatedToCount
        '
        Me.lblRelatedToCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRelatedToCount.Location = New System.Drawing.Point(7, 187)
        Me.lblRelatedToCount.Name = "lblRelatedToCount"
        Me.lblRelatedToCount.Size = New System.Drawing.Size(90, 23)
        Me.lblRelatedToCount.TabIndex = 8
        '
        'btnRelatedNew
        '
        Me.btnRelatedNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedNew.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedNew.Image = CType(resources.GetObject("btnRelatedNew.Image"), System.Drawing.Image)
        Me.btnRelatedNew.Location = New System.Drawing.Point(102, 187)
        Me.btnRelatedNew.Name = "btnRelatedNew"
        Me.btnRelatedNew.Size = New System.Drawing.Size(68, 23)
        Me.btnRelatedNew.TabIndex = 2
        Me.btnRelatedNew.Text = "&Add..."
        '
        'btnRelatedDelete
        '
        Me.btnRelatedDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedDelete.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedDelete.Image = CType(resources.GetObject("btnRelatedDelete.Image"), System.Drawing.Image)
        Me.btnRelatedDelete.Location = New System.Drawing.Point(251, 187)
        Me.btnRelatedDelete.Name = "btnRelatedDelete"
        Me.btnRelatedDelete.Size = New System.Drawing.Size(59, 23)
        Me.btnRelatedDelete.TabIndex = 4
        Me.btnRelatedDelete.Text = "De&lete"
        '
        'btnRelatedEdit
        '
        Me.btnRelatedEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedEdit.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedEdit.Image = CType(resources.GetObject("btnRelatedEdit.Image"), System.Drawing.Image)
        Me.btnRelatedEdit.Location = New System.Drawing.Point(177, 187)
        Me.btnRelatedEdit.Name = "btnRelatedEdit"
        Me.btnRelatedEdit.Size = New System.Drawing.Size(68, 23)
        Me.btnRelatedEdit.TabIndex = 3
        Me.btnRelatedEdit.Text = "&Edit..."
        '
        'btnRelatedMoveDown
        '
        Me.btnRelatedMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedMoveDown.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedMoveDown.Image = CType(resources.GetObject("btnRelatedMoveDown.Image"), System.Drawing.Image)
        Me.btnRelatedMoveDown.Location = New System.Drawing.Point(346, 187)
        Me.btnRelatedMoveDown.Name = "btnRelatedMoveDown"
        Me.btnRelatedMoveDown.Size = New System.Drawing.Size(24, 23)
        Me.btnRelatedMoveDown.TabIndex = 6
        Me.btnRelatedMoveDown.ToolTip = "Move Down"
        '
        'btnRelatedMoveUp
        '
        Me.btnRelatedMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRelatedMoveUp.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnRelatedMoveUp.Image = CType(resources.GetObject("btnRelatedMoveUp.Image"), System.Drawing.Image)
        Me.btnRelatedMoveUp.Location = New System.Drawing.Point(316, 187)
        Me.btnRelatedMoveUp.Name = "btnRelatedMoveUp"
        Me.btnRelatedMoveUp.Size = New System.Drawing.Size(24, 23)
        Me.btnRelatedMoveUp.TabIndex = 5
        Me.btnRelatedMoveUp.ToolTip = "Move Up"
        '
        'lvwRelateFrom
        '
        Me.lvwRelateFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwRelateFrom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.VolCertRelatesFromColumnHeader, Me.BookFromColumnHeader, Me.PageFromColumnHeader, Me.ColumnHeader8})
        Me.lvwRelateFrom.FullRowSelect = True
        Me.lvwRelateFrom.GridLines = True
        Me.lvwRelateFrom.HideSelection = False
        Me.lvwRelateFrom.Location = New System.Drawing.Point(7, 245)
        Me.lvwRelateFrom.Name = "lvwRelateFrom"
        Me.lvwRelateFrom.Size = New System.Drawing.Size(363, 187)
        Me.lvwRelateFrom.SmallImageList = Me.imlMisc
        Me.lvwRelateFrom.TabIndex = 7
        Me.lvwRelateFrom.UseCompatibleStateImageBehavior = False
        Me.lvwRelateFrom.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Document Number"
        Me.ColumnHeader5.Width = 110
        '
        'VolCertRelatesFromColumnHeader
        '
        Me.VolCertRelatesFromColumnHeader.Text = "Volume"
        '
        'BookFromColumnHeader
        '
        Me.BookFromColumnHeader.Text = "Book"
        '
        'PageFromColumnHeader
        '
        Me.PageFromColumnHeader.Text = "Page"
        Me.PageFromColumnHeader.Width = 45
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Instrument"
        Me.ColumnHeader8.Width = 150
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(6, 229)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Relates from:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Relates to:"
        '
        'lvwRelateTo
        '
        Me.lvwRelateTo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwRelateTo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.VolCertRelatesToColumnHeader, Me.BookToColumnHeader, Me.PageToColumnHeader, Me.ColumnHeader4})
        Me.lvwRelateTo.FullRowSelect = True
        Me.lvwRelateTo.GridLines = True
        Me.lvwRelateTo.Location = New System.Drawing.Point(6, 20)
        Me.lvwRelateTo.Name = "lvwRelateTo"
        Me.lvwRelateTo.Size = New System.Drawing.Size(364, 161)
        Me.lvwRelateTo.SmallImageList = Me.imlMisc
        Me.lvwRelateTo.TabIndex = 1
        Me.lvwRelateTo.UseCompatibleStateImageBehavior = False
        Me.lvwRelateTo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Document Number"
        Me.ColumnHeader1.Width = 110
        '
        'VolCertRelatesToColumnHeader
        '
        Me.VolCertRelatesToColumnHeader.Text = "Volume"
        Me.VolCertRelatesToColumnHeader.Width = 50
        '
        'BookToColumnHeader
        '
        Me.BookToColumnHeader.Text = "Book"
        '
        'PageToColumnHeader
        '
        Me.PageToColumnHeader.Text = "Page"
        Me.PageToColumnHeader.Width = 45
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Instrument"
        Me.ColumnHeader4.Width = 150
        '
        'tabLegal
        '
        Me.tabLegal.Appearance.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.tabLegal.Appearance.PageClient.Options.UseFont = True
        Me.tabLegal.Controls.Add(Me.txtSec)
        Me.tabLegal.Controls.Add(Me.txtTwp)
        Me.tabLegal.Controls.Add(Me.SectionEndTextBox)
        Me.tabLegal.Controls.Add(Me.SetLegalSortButton)
        Me.tabLegal.Controls.Add(Me.SearchGovernmentLotsButton)
        Me.tabLegal.Controls.Add(Me.SubdivisionAliasPictureBox)
        Me.tabLegal.Controls.Add(Me.btnSubdivisionInfo)
        Me.tabLegal.Controls.Add(Me.txtSelectedLegal)
        Me.tabLegal.Controls.Add(Me.chkHoldLegals)
        Me.tabLegal.Controls.Add(Me.lvwLegals)
        Me.tabLegal.Controls.Add(Me.txtLegalNotes)
        Me.tabLegal.Controls.Add(Me.txtCustom3)
        Me.tabLegal.Controls.Add(Me.txtCustom2)
        Me.tabLegal.Controls.Add(Me.txtCustom1)
        Me.tabLegal.Controls.Add(Me.txtLegal)
        Me.tabLegal.Controls.Add(Me.txtRge)
        Me.tabLegal.Controls.Add(Me.txtBlock)
        Me.tabLegal.Controls.Add(Me.txtLotEnd)
        Me.tabLegal.Controls.Add(Me.txtLot)
        Me.tabLegal.Controls.Add(Me.cboSubdiv)
        Me.tabLegal.Controls.Add(Me.cboCity)
        Me.tabLegal.Controls.Add(Me.btnLegalCancel)
        Me.tabLegal.Controls.Add(Me.btnLegalAdd)
        Me.tabLegal.Controls.Add(Me.btnLegalMoveDown)
        Me.tabLegal.Controls.Add(Me.btnLegalMoveUp)
        Me.tabLegal.Controls.Add(Me.btnLegalDelete)
        Me.tabLegal.Controls.Add(Me.btnLegalEdit)
        Me.tabLegal.Controls.Add(Me.btnLegalNew)
        Me.tabLegal.Controls.Add(Me.Label31)
        Me.tabLegal.Controls.Add(Me.Label30)
        Me.tabLegal.Controls.Add(Me.lblCustom3)
        Me.tabLegal.Controls.Add(Me.lblCustom2)
        Me.tabLegal.Controls.Add(Me.lblCustom1)
        Me.tabLegal.Controls.Add(Me.LegalLabel)
        Me.tabLegal.Controls.Add(Me.Label22)
        Me.tabLegal.Controls.Add(Me.Label21)
        Me.tabLegal.Controls.Add(Me.lglGrid)
        Me.tabLegal.Controls.Add(Me.LegalCityReadOnlyTextBox)
        Me.tabLegal.Controls.Add(Me.LegalSubdivisionReadOnlyTextBox)
        Me.tabLegal.Controls.Add(Me.lblCity)
        Me.tabLegal.Controls.Add(Me.lblSubdivision)
        Me.tabLegal.Controls.Add(Me.AbstractNumberTextBox)
        Me.tabLegal.Controls.Add(Me.SurveyNameReadOnlyTextBox)
        Me.tabLegal.Controls.Add(Me.SurveyNameComboBox)
        Me.tabLegal.Controls.Add(Me.lblTRS2)
        Me.tabLegal.Controls.Add(Me.lblTRS1)
        Me.tabLegal.Controls.Add(Me.lblTRS3)
        Me.tabLegal.Name = "tabLegal"
        Me.tabLegal.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.tabLegal.Size = New System.Drawing.Size(378, 462)
        Me.tabLegal.TabStop = True
        Me.tabLegal.Text = "Legal"
        '
        'txtSec
        '
        Me.txtSec.Location = New System.Drawing.Point(303, 67)
        Me.txtSec.Name = "txtSec"
        Me.txtSec.Size = New System.Drawing.Size(70, 21)
        Me.txtSec.TabIndex = 14
        '
        'txtTwp
        '
        Me.txtTwp.Location = New System.Drawing.Point(155, 67)
        Me.txtTwp.Name = "txtTwp"
        Me.txtTwp.Size = New System.Drawing.Size(68, 21)
        Me.txtTwp.TabIndex = 10
        '
        'SectionEndTextBox
        '
        Me.SectionEndTextBox.Location = New System.Drawing.Point(194, 88)
        Me.SectionEndTextBox.MaxLength = 10
        Me.SectionEndTextBox.Name = "SectionEndTextBox"
        Me.SectionEndTextBox.Size = New System.Drawing.Size(35, 21)
        Me.SectionEndTextBox.TabIndex = 43
        '
        'SetLegalSortButton
        '
        Me.SetLegalSortButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SetLegalSortButton.Appearance.Options.UseTextOptions = True
        Me.SetLegalSortButton.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.SetLegalSortButton.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.SetLegalSortButton.Location = New System.Drawing.Point(241, 436)
        Me.SetLegalSortButton.Name = "SetLegalSortButton"
        Me.SetLegalSortButton.Size = New System.Drawing.Size(130, 23)
        Me.SetLegalSortButton.TabIndex = 42
        Me.SetLegalSortButton.Text = "Set Sort Order"
        '
        'SearchGovernmentLotsButton
        '
        Me.SearchGovernmentLotsButton.Image = My.Resources.Resources.GovLotSearch
        Me.SearchGovernmentLotsButton.Location = New System.Drawing.Point(349, 64)
        Me.SearchGovernmentLotsButton.Name = "SearchGovernmentLotsButton"
        Me.SearchGovernmentLotsButton.Size = New System.Drawing.Size(24, 24)
        Me.SearchGovernmentLotsButton.TabIndex = 41
        Me.SearchGovernmentLotsButton.UseVisualStyleBackColor = True
        Me.SearchGovernmentLotsButton.Visible = False
        '
        'SubdivisionAliasPictureBox
        '
        Me.SubdivisionAliasPictureBox.Image = My.Resources.Resources.RedExclamationBall
        Me.SubdivisionAliasPictureBox.Location = New System.Drawing.Point(218, 0)
        Me.SubdivisionAliasPictureBox.Name = "SubdivisionAliasPictureBox"
        Me.SubdivisionAliasPictureBox.Size = New System.Drawing.Size(16, 18)
        Me.SubdivisionAliasPictureBox.TabIndex = 39
        Me.SubdivisionAliasPictureBox.TabStop = False
        Me.SubdivisionAliasPictureBox.Visible = False
        '
        'btnSubdivisionInfo
        '
        Me.btnSubdivisionInfo.Location = New System.Drawing.Point(348, 18)
        Me.btnSubdivisionInfo.Name = "btnSubdivisionInfo"
        Me.btnSubdivisionInfo.Size = New System.Drawing.Size(25, 23)
        Me.btnSubdivisionInfo.TabIndex = 4
        Me.btnSubdivisionInfo.Text = "..."
        Me.btnSubdivisionInfo.UseVisualStyleBackColor = True
        '
        'txtSelectedLegal
        '
        Me.txtSelectedLegal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSelectedLegal.Location = New System.Drawing.Point(6, 438)
        Me.txtSelectedLegal.Name = "txtSelectedLegal"
        Me.txtSelectedLegal.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Left, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Previous Legal", "Prev", Nothing, False), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Right, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Next Legal", "Next", Nothing, False)})
        Me.txtSelectedLegal.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.txtSelectedLegal.Size = New System.Drawing.Size(228, 20)
        Me.txtSelectedLegal.TabIndex = 36
        '
        'chkHoldLegals
        '
        Me.chkHoldLegals.AutoSize = True
        Me.chkHoldLegals.Location = New System.Drawing.Point(267, 275)
        Me.chkHoldLegals.Name = "chkHoldLegals"
        Me.chkHoldLegals.Size = New System.Drawing.Size(107, 17)
        Me.chkHoldLegals.TabIndex = 35
        Me.chkHoldLegals.Text = "Hold Legal Fields"
        Me.chkHoldLegals.UseVisualStyleBackColor = True
        '
        'lvwLegals
        '
        Me.lvwLegals.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwLegals.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chCity, Me.chSub, Me.chLot, Me.chBlock, Me.chTwp, Me.chRge, Me.chSec, Me.AbstractNumberColumnHeader, Me.SurveyNameColumnHeader, Me.chLegal, Me.chCustom1, Me.chCustom2, Me.chCustom3, Me.chNotes, Me.chSort})
        Me.lvwLegals.FullRowSelect = True
        Me.lvwLegals.GridLines = True
        Me.lvwLegals.HideSelection = False
        Me.lvwLegals.Location = New System.Drawing.Point(6, 298)
        Me.lvwLegals.Name = "lvwLegals"
        Me.lvwLegals.Size = New System.Drawing.Size(365, 101)
        Me.lvwLegals.TabIndex = 27
        Me.lvwLegals.UseCompatibleStateImageBehavior = False
        Me.lvwLegals.View = System.Windows.Forms.View.Details
        '
        'chCity
        '
        Me.chCity.Text = "City"
        '
        'chSub
        '
        Me.chSub.Text = "Subdivision"
        '
        'chLot
        '
        Me.chLot.Text = "Lot"
        '
        'chBlock
        '
        Me.chBlock.Text = "Block"
        '
        'chTwp
        '
        Me.chTwp.Text = "Twp"
        '
        'chRge
        '
        Me.chRge.Text = "Rge"
        '
        'chSec
        '
        Me.chSec.Text = "Sec"
        '
        'AbstractNumberColumnHeader
        '
        Me.AbstractNumberColumnHeader.DisplayIndex = 13
        Me.AbstractNumberColumnHeader.Text = "Abstract"
        '
        'SurveyNameColumnHeader
        '
        Me.SurveyNameColumnHeader.DisplayIndex = 14
        Me.SurveyNameColumnHeader.Text = "Survey"
        '
        'chLegal
        '
        Me.chLegal.DisplayIndex = 7
        Me.chLegal.Text = "Legal"
        '
        'chCustom1
        '
        Me.chCustom1.DisplayIndex = 8
        Me.chCustom1.Text = "Custom1"
        '
        'chCustom2
        '
        Me.chCustom2.DisplayIndex = 9
        Me.chCustom2.Text = "Custom2"
        '
        'chCustom3
        '
        Me.chCustom3.DisplayIndex = 10
        Me.chCustom3.Text = "Custom3"
        '
        'chNotes
        '
        Me.chNotes.DisplayIndex = 11
        Me.chNotes.Text = "Notes"
        '
        'chSort
        '
        Me.chSort.DisplayIndex = 12
        Me.chSort.Text = "Sort"
        '
        'txtLegalNotes
        '
        Me.txtLegalNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtLegalNotes.Location = New System.Drawing.Point(3, 220)
        Me.txtLegalNotes.MaxLength = 4096
        Me.txtLegalNotes.Multiline = True
        Me.txtLegalNotes.Name = "txtLegalNotes"
        Me.txtLegalNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLegalNotes.Size = New System.Drawing.Size(368, 49)
        Me.txtLegalNotes.TabIndex = 25
        '
        'txtCustom3
        '
        Me.txtCustom3.Location = New System.Drawing.Point(163, 163)
        Me.txtCustom3.MaxLength = 20
        Me.txtCustom3.Name = "txtCustom3"
        Me.txtCustom3.Size = New System.Drawing.Size(74, 21)
        Me.txtCustom3.TabIndex = 23
        '
        'txtCustom2
        '
        Me.txtCustom2.Location = New System.Drawing.Point(83, 163)
        Me.txtCustom2.MaxLength = 20
        Me.txtCustom2.Name = "txtCustom2"
        Me.txtCustom2.Size = New System.Drawing.Size(74, 21)
        Me.txtCustom2.TabIndex = 21
        '
        'txtCustom1
        '
        Me.txtCustom1.Location = New System.Drawing.Point(3, 163)
        Me.txtCustom1.MaxLength = 20
        Me.txtCustom1.Name = "txtCustom1"
        Me.txtCustom1.Size = New System.Drawing.Size(74, 21)
        Me.txtCustom1.TabIndex = 19
        '
        'txtLegal
        '
        Me.txtLegal.Location = New System.Drawing.Point(3, 115)
        Me.txtLegal.MaxLength = 1024
        Me.txtLegal.Name = "txtLegal"
        Me.txtLegal.Size = New System.Drawing.Size(232, 21)
        Me.txtLegal.TabIndex = 16
        '
        'txtRge
        '
        Me.txtRge.Location = New System.Drawing.Point(229, 67)
        Me.txtRge.Name = "txtRge"
        Me.txtRge.Size = New System.Drawing.Size(68, 21)
        Me.txtRge.TabIndex = 12
        '
        'txtBlock
        '
        Me.txtBlock.Location = New System.Drawing.Point(88, 67)
        Me.txtBlock.MaxLength = 7
        Me.txtBlock.Name = "txtBlock"
        Me.txtBlock.Size = New System.Drawing.Size(62, 21)
        Me.txtBlock.TabIndex = 8
        '
        'txtLotEnd
        '
        Me.txtLotEnd.Location = New System.Drawing.Point(42, 67)
        Me.txtLotEnd.MaxLength = 10
        Me.txtLotEnd.Name = "txtLotEnd"
        Me.txtLotEnd.Size = New System.Drawing.Size(40, 21)
        Me.txtLotEnd.TabIndex = 6
        '
        'txtLot
        '
        Me.txtLot.Location = New System.Drawing.Point(3, 67)
        Me.txtLot.MaxLength = 10
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Size = New System.Drawing.Size(40, 21)
        Me.txtLot.TabIndex = 5
        '
        'cboSubdiv
        '
        Me.cboSubdiv.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboSubdiv.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSubdiv.DropDownWidth = 300
        Me.cboSubdiv.FormattingEnabled = True
        Me.cboSubdiv.Location = New System.Drawing.Point(155, 19)
        Me.cboSubdiv.MaxLength = 70
        Me.cboSubdiv.Name = "cboSubdiv"
        Me.cboSubdiv.Size = New System.Drawing.Size(191, 21)
        Me.cboSubdiv.TabIndex = 3
        '
        'cboCity
        '
        Me.cboCity.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboCity.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCity.DropDownWidth = 300
        Me.cboCity.FormattingEnabled = True
        Me.cboCity.Location = New System.Drawing.Point(3, 19)
        Me.cboCity.MaxLength = 50
        Me.cboCity.Name = "cboCity"
        Me.cboCity.Size = New System.Drawing.Size(136, 21)
        Me.cboCity.Sorted = True
        Me.cboCity.TabIndex = 1
        '
        'btnLegalCancel
        '
        Me.btnLegalCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLegalCancel.Appearance.Options.UseTextOptions = True
        Me.btnLegalCancel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalCancel.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalCancel.Image = CType(resources.GetObject("btnLegalCancel.Image"), System.Drawing.Image)
        Me.btnLegalCancel.Location = New System.Drawing.Point(309, 403)
        Me.btnLegalCancel.Name = "btnLegalCancel"
        Me.btnLegalCancel.Size = New System.Drawing.Size(62, 23)
        Me.btnLegalCancel.TabIndex = 34
        Me.btnLegalCancel.Text = "&Cancel"
        '
        'btnLegalAdd
        '
        Me.btnLegalAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLegalAdd.Appearance.Options.UseTextOptions = True
        Me.btnLegalAdd.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalAdd.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalAdd.Image = CType(resources.GetObject("btnLegalAdd.Image"), System.Drawing.Image)
        Me.btnLegalAdd.Location = New System.Drawing.Point(241, 403)
        Me.btnLegalAdd.Name = "btnLegalAdd"
        Me.btnLegalAdd.Size = New System.Drawing.Size(62, 23)
        Me.btnLegalAdd.TabIndex = 33
        Me.btnLegalAdd.Text = "O&K"
        '
        'btnLegalMoveDown
        '
        Me.btnLegalMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalMoveDown.Appearance.Options.UseTextOptions = True
        Me.btnLegalMoveDown.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalMoveDown.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalMoveDown.Image = CType(resources.GetObject("btnLegalMoveDown.Image"), System.Drawing.Image)
        Me.btnLegalMoveDown.Location = New System.Drawing.Point(209, 403)
        Me.btnLegalMoveDown.Name = "btnLegalMoveDown"
        Me.btnLegalMoveDown.Size = New System.Drawing.Size(24, 23)
        Me.btnLegalMoveDown.TabIndex = 32
        Me.btnLegalMoveDown.ToolTip = "Move Down"
        '
        'btnLegalMoveUp
        '
        Me.btnLegalMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalMoveUp.Appearance.Options.UseTextOptions = True
        Me.btnLegalMoveUp.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalMoveUp.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalMoveUp.Image = CType(resources.GetObject("btnLegalMoveUp.Image"), System.Drawing.Image)
        Me.btnLegalMoveUp.Location = New System.Drawing.Point(179, 403)
        Me.btnLegalMoveUp.Name = "btnLegalMoveUp"
        Me.btnLegalMoveUp.Size = New System.Drawing.Size(24, 23)
        Me.btnLegalMoveUp.TabIndex = 31
        Me.btnLegalMoveUp.ToolTip = "Move Up"
        '
        'btnLegalDelete
        '
        Me.btnLegalDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalDelete.Appearance.Options.UseTextOptions = True
        Me.btnLegalDelete.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalDelete.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalDelete.Image = CType(resources.GetObject("btnLegalDelete.Image"), System.Drawing.Image)
        Me.btnLegalDelete.Location = New System.Drawing.Point(114, 403)
        Me.btnLegalDelete.Name = "btnLegalDelete"
        Me.btnLegalDelete.Size = New System.Drawing.Size(59, 23)
        Me.btnLegalDelete.TabIndex = 30
        Me.btnLegalDelete.Text = "De&lete"
        '
        'btnLegalEdit
        '
        Me.btnLegalEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalEdit.Appearance.Options.UseTextOptions = True
        Me.btnLegalEdit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalEdit.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalEdit.Image = CType(resources.GetObject("btnLegalEdit.Image"), System.Drawing.Image)
        Me.btnLegalEdit.Location = New System.Drawing.Point(60, 403)
        Me.btnLegalEdit.Name = "btnLegalEdit"
        Me.btnLegalEdit.Size = New System.Drawing.Size(48, 23)
        Me.btnLegalEdit.TabIndex = 29
        Me.btnLegalEdit.Text = "&Edit"
        '
        'btnLegalNew
        '
        Me.btnLegalNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLegalNew.Appearance.Options.UseTextOptions = True
        Me.btnLegalNew.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.btnLegalNew.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnLegalNew.Image = CType(resources.GetObject("btnLegalNew.Image"), System.Drawing.Image)
        Me.btnLegalNew.Location = New System.Drawing.Point(6, 403)
        Me.btnLegalNew.Name = "btnLegalNew"
        Me.btnLegalNew.Size = New System.Drawing.Size(48, 23)
        Me.btnLegalNew.TabIndex = 28
        Me.btnLegalNew.Text = "&Add"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 282)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(97, 13)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "Legal Descriptions:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 204)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(38, 13)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "Notes:"
        '
        'lblCustom3
        '
        Me.lblCustom3.AutoSize = True
        Me.lblCustom3.Location = New System.Drawing.Point(163, 147)
        Me.lblCustom3.Name = "lblCustom3"
        Me.lblCustom3.Size = New System.Drawing.Size(54, 13)
        Me.lblCustom3.TabIndex = 22
        Me.lblCustom3.Text = "Custom 3:"
        '
        'lblCustom2
        '
        Me.lblCustom2.AutoSize = True
        Me.lblCustom2.Location = New System.Drawing.Point(83, 147)
        Me.lblCustom2.Name = "lblCustom2"
        Me.lblCustom2.Size = New System.Drawing.Size(54, 13)
        Me.lblCustom2.TabIndex = 20
        Me.lblCustom2.Text = "Custom 2:"
        '
        'lblCustom1
        '
        Me.lblCustom1.AutoSize = True
        Me.lblCustom1.Location = New System.Drawing.Point(3, 147)
        Me.lblCustom1.Name = "lblCustom1"
        Me.lblCustom1.Size = New System.Drawing.Size(54, 13)
        Me.lblCustom1.TabIndex = 18
        Me.lblCustom1.Text = "Custom 1:"
        '
        'LegalLabel
        '
        Me.LegalLabel.AutoSize = True
        Me.LegalLabel.Location = New System.Drawing.Point(3, 99)
        Me.LegalLabel.Name = "LegalLabel"
        Me.LegalLabel.Size = New System.Drawing.Size(36, 13)
        Me.LegalLabel.TabIndex = 15
        Me.LegalLabel.Text = "Legal:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(88, 51)
        Me.Label22.Name = "Label22"
    End Sub

End Class
End Namespace
