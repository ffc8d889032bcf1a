Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eRecordingOptionControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ERecOtherPageBottomMarginTextBox = New System.Windows.Forms.TextBox()
        Me.ERecOtherPageRightMarginTextBox = New System.Windows.Forms.TextBox()
        Me.ERecOtherPageTopMarginTextBox = New System.Windows.Forms.TextBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.ERecOtherPageLeftMarginTextBox = New System.Windows.Forms.TextBox()
        Me.ERecFirstPageBottomMarginTextBox = New System.Windows.Forms.TextBox()
        Me.ERecFirstPageRightMarginTextBox = New System.Windows.Forms.TextBox()
        Me.ERecFirstPageTopMarginTextBox = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.ERecOtherPageMarginsWarningLabel = New System.Windows.Forms.Label()
        Me.ERecFirstPageMarginsWarningLabel = New System.Windows.Forms.Label()
        Me.ERecFirstPageLeftMarginTextBox = New System.Windows.Forms.TextBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.DefaultPackageTimeCheckBox = New System.Windows.Forms.CheckBox()
        Me.OptionHeader31 = New OptionHeader()
        Me.PublicTrusteeTaxDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.PublicTrusteeTaxFormulaTextBox = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.eRecordingDepartmentTranslationGroupBox = New System.Windows.Forms.GroupBox()
        Me.eRecordingAddDepartmentComboBox = New System.Windows.Forms.ComboBox()
        Me.eRecordingDepartmentAddButton = New System.Windows.Forms.Button()
        Me.eRecordingDepartmentLookupListView = New System.Windows.Forms.ListView()
        Me.columnId = New System.Windows.Forms.ColumnHeader()
        Me.columnDepartment = New System.Windows.Forms.ColumnHeader()
        Me.eRecordingAddDepartmentValueTextBox = New System.Windows.Forms.TextBox()
        Me.eRecordingDepartmentRemoveButton = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.eRecordingDepartmentFromPackageRadioButton = New System.Windows.Forms.RadioButton()
        Me.eRecordingDefaultDepartmentRadioButton = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.AddPageOnBottomRadio = New System.Windows.Forms.RadioButton()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.AddPageOnTopRadio = New System.Windows.Forms.RadioButton()
        Me.cboDepartments = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.OptionHeader25 = New OptionHeader()
        Me.txtMortgageTaxDescription = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtMortgageTaxFormula = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtDeedTaxDescription = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.OptionHeader19 = New OptionHeader()
        Me.txtDeedTaxFormula = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.radErecConvertCase = New System.Windows.Forms.RadioButton()
        Me.radErecPreserveCase = New System.Windows.Forms.RadioButton()
        Me.GrantorGranteeNameFormatControl = New GrantorGranteeNameFormatControl()
        Me.OptionHeader15 = New OptionHeader()
        Me.cboCashDrawers = New System.Windows.Forms.ComboBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.eRecOtherMarginBottomWarning = New System.Windows.Forms.Label()
        Me.eRecOtherMarginRightWarning = New System.Windows.Forms.Label()
        Me.eRecOtherMarginTopWarning = New System.Windows.Forms.Label()
        Me.eRecOtherMarginLeftWarning = New System.Windows.Forms.Label()
        Me.eRecFirstMarginBottomWarning = New System.Windows.Forms.Label()
        Me.eRecFirstMarginRightWarning = New System.Windows.Forms.Label()
        Me.eRecFirstMarginTopWarning = New System.Windows.Forms.Label()
        Me.eRecFirstMarginLeftWarning = New System.Windows.Forms.Label()
        Me.eRecordingDepartmentTranslationGroupBox.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ERecOtherPageBottomMarginTextBox
        '
        Me.ERecOtherPageBottomMarginTextBox.Location = New System.Drawing.Point(438, 727)
        Me.ERecOtherPageBottomMarginTextBox.Name = "ERecOtherPageBottomMarginTextBox"
        Me.ERecOtherPageBottomMarginTextBox.Size = New System.Drawing.Size(41, 20)
        Me.ERecOtherPageBottomMarginTextBox.TabIndex = 472
        '
        'ERecOtherPageRightMarginTextBox
        '
        Me.ERecOtherPageRightMarginTextBox.Location = New System.Drawing.Point(336, 727)
        Me.ERecOtherPageRightMarginTextBox.Name = "ERecOtherPageRightMarginTextBox"
        Me.ERecOtherPageRightMarginTextBox.Size = New System.Drawing.Size(41, 20)
        Me.ERecOtherPageRightMarginTextBox.TabIndex = 471
        '
        'ERecOtherPageTopMarginTextBox
        '
        Me.ERecOtherPageTopMarginTextBox.Location = New System.Drawing.Point(245, 727)
        Me.ERecOtherPageTopMarginTextBox.Name = "ERecOtherPageTopMarginTextBox"
        Me.ERecOtherPageTopMarginTextBox.Size = New System.Drawing.Size(41, 20)
        Me.ERecOtherPageTopMarginTextBox.TabIndex = 469
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(393, 730)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(43, 13)
        Me.Label141.TabIndex = 478
        Me.Label141.Text = "Bottom:"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(300, 730)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(35, 13)
        Me.Label142.TabIndex = 477
        Me.Label142.Text = "Right:"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(214, 730)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(29, 13)
        Me.Label143.TabIndex = 476
        Me.Label143.Text = "Top:"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(129, 730)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(28, 13)
        Me.Label144.TabIndex = 475
        Me.Label144.Text = "Left:"
        '
        'ERecOtherPageLeftMarginTextBox
        '
        Me.ERecOtherPageLeftMarginTextBox.Location = New System.Drawing.Point(161, 727)
        Me.ERecOtherPageLeftMarginTextBox.Name = "ERecOtherPageLeftMarginTextBox"
        Me.ERecOtherPageLeftMarginTextBox.Size = New System.Drawing.Size(41, 20)
        Me.ERecOtherPageLeftMarginTextBox.TabIndex = 468
        '
        'ERecFirstPageBottomMarginTextBox
        '
        Me.ERecFirstPageBottomMarginTextBox.Location = New System.Drawing.Point(438, 699)
        Me.ERecFirstPageBottomMarginTextBox.Name = "ERecFirstPageBottomMarginTextBox"
        Me.ERecFirstPageBottomMarginTextBox.Size = New System.Drawing.Size(41, 20)
        Me.ERecFirstPageBottomMarginTextBox.TabIndex = 465
        '
        'ERecFirstPageRightMarginTextBox
        '
        Me.ERecFirstPageRightMarginTextBox.Location = New System.Drawing.Point(336, 699)
        Me.ERecFirstPageRightMarginTextBox.Name = "ERecFirstPageRightMarginTextBox"
        Me.ERecFirstPageRightMarginTextBox.Size = New System.Drawing.Size(41, 20)
        Me.ERecFirstPageRightMarginTextBox.TabIndex = 464
        '
        'ERecFirstPageTopMarginTextBox
        '
        Me.ERecFirstPageTopMarginTextBox.Location = New System.Drawing.Point(245, 699)
        Me.ERecFirstPageTopMarginTextBox.Name = "ERecFirstPageTopMarginTextBox"
        Me.ERecFirstPageTopMarginTextBox.Size = New System.Drawing.Size(41, 20)
        Me.ERecFirstPageTopMarginTextBox.TabIndex = 462
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(393, 702)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(43, 13)
        Me.Label140.TabIndex = 474
        Me.Label140.Text = "Bottom:"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(300, 702)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(35, 13)
        Me.Label139.TabIndex = 473
        Me.Label139.Text = "Right:"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(214, 702)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(29, 13)
        Me.Label138.TabIndex = 470
        Me.Label138.Text = "Top:"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(129, 702)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(28, 13)
        Me.Label137.TabIndex = 467
        Me.Label137.Text = "Left:"
        '
        'ERecOtherPageMarginsWarningLabel
        '
        Me.ERecOtherPageMarginsWarningLabel.AutoSize = True
        Me.ERecOtherPageMarginsWarningLabel.ForeColor = System.Drawing.Color.Maroon
        Me.ERecOtherPageMarginsWarningLabel.Location = New System.Drawing.Point(500, 730)
        Me.ERecOtherPageMarginsWarningLabel.Name = "ERecOtherPageMarginsWarningLabel"
        Me.ERecOtherPageMarginsWarningLabel.Size = New System.Drawing.Size(83, 13)
        Me.ERecOtherPageMarginsWarningLabel.TabIndex = 466
        Me.ERecOtherPageMarginsWarningLabel.Text = "*  Invalid Format"
        Me.ERecOtherPageMarginsWarningLabel.Visible = False
        '
        'ERecFirstPageMarginsWarningLabel
        '
        Me.ERecFirstPageMarginsWarningLabel.AutoSize = True
        Me.ERecFirstPageMarginsWarningLabel.ForeColor = System.Drawing.Color.Maroon
        Me.ERecFirstPageMarginsWarningLabel.Location = New System.Drawing.Point(500, 702)
        Me.ERecFirstPageMarginsWarningLabel.Name = "ERecFirstPageMarginsWarningLabel"
        Me.ERecFirstPageMarginsWarningLabel.Size = New System.Drawing.Size(83, 13)
        Me.ERecFirstPageMarginsWarningLabel.TabIndex = 463
        Me.ERecFirstPageMarginsWarningLabel.Text = "*  Invalid Format"
        Me.ERecFirstPageMarginsWarningLabel.Visible = False
        '
        'ERecFirstPageLeftMarginTextBox
        '
        Me.ERecFirstPageLeftMarginTextBox.Location = New System.Drawing.Point(161, 699)
        Me.ERecFirstPageLeftMarginTextBox.Name = "ERecFirstPageLeftMarginTextBox"
        Me.ERecFirstPageLeftMarginTextBox.Size = New System.Drawing.Size(41, 20)
        Me.ERecFirstPageLeftMarginTextBox.TabIndex = 461
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(13, 730)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(104, 13)
        Me.Label136.TabIndex = 460
        Me.Label136.Text = "Other Page Margins:"
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(13, 702)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(97, 13)
        Me.Label135.TabIndex = 459
        Me.Label135.Text = "First Page Margins:"
        '
        'DefaultPackageTimeCheckBox
        '
        Me.DefaultPackageTimeCheckBox.AutoSize = True
        Me.DefaultPackageTimeCheckBox.Location = New System.Drawing.Point(13, 670)
        Me.DefaultPackageTimeCheckBox.Name = "DefaultPackageTimeCheckBox"
        Me.DefaultPackageTimeCheckBox.Size = New System.Drawing.Size(234, 17)
        Me.DefaultPackageTimeCheckBox.TabIndex = 458
        Me.DefaultPackageTimeCheckBox.Text = "Use current time as default for package time"
        Me.DefaultPackageTimeCheckBox.UseVisualStyleBackColor = True
        '
        'OptionHeader31
        '
        Me.OptionHeader31.Caption = "General Options"
        Me.OptionHeader31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader31.Location = New System.Drawing.Point(9, 631)
        Me.OptionHeader31.Name = "OptionHeader31"
        Me.OptionHeader31.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader31.TabIndex = 456
        '
        'PublicTrusteeTaxDescriptionTextBox
        '
        Me.PublicTrusteeTaxDescriptionTextBox.Location = New System.Drawing.Point(221, 467)
        Me.PublicTrusteeTaxDescriptionTextBox.Name = "PublicTrusteeTaxDescriptionTextBox"
        Me.PublicTrusteeTaxDescriptionTextBox.Size = New System.Drawing.Size(202, 20)
        Me.PublicTrusteeTaxDescriptionTextBox.TabIndex = 455
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(218, 451)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(155, 13)
        Me.Label104.TabIndex = 453
        Me.Label104.Text = "Public Trustee Tax Description:"
        '
        'PublicTrusteeTaxFormulaTextBox
        '
        Me.PublicTrusteeTaxFormulaTextBox.Location = New System.Drawing.Point(13, 467)
        Me.PublicTrusteeTaxFormulaTextBox.Name = "PublicTrusteeTaxFormulaTextBox"
        Me.PublicTrusteeTaxFormulaTextBox.Size = New System.Drawing.Size(202, 20)
        Me.PublicTrusteeTaxFormulaTextBox.TabIndex = 454
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(10, 451)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(139, 13)
        Me.Label105.TabIndex = 452
        Me.Label105.Text = "Public Trustee Tax Formula:"
        '
        'eRecordingDepartmentTranslationGroupBox
        '
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingAddDepartmentComboBox)
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingDepartmentAddButton)
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingDepartmentLookupListView)
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingAddDepartmentValueTextBox)
        Me.eRecordingDepartmentTranslationGroupBox.Controls.Add(Me.eRecordingDepartmentRemoveButton)
        Me.eRecordingDepartmentTranslationGroupBox.Enabled = False
        Me.eRecordingDepartmentTranslationGroupBox.Location = New System.Drawing.Point(7, 138)
        Me.eRecordingDepartmentTranslationGroupBox.Name = "eRecordingDepartmentTranslationGroupBox"
        Me.eRecordingDepartmentTranslationGroupBox.Size = New System.Drawing.Size(306, 157)
        Me.eRecordingDepartmentTranslationGroupBox.TabIndex = 447
        Me.eRecordingDepartmentTranslationGroupBox.TabStop = False
        Me.eRecordingDepartmentTranslationGroupBox.Text = "Department Lookup"
        '
        'eRecordingAddDepartmentComboBox
        '
        Me.eRecordingAddDepartmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.eRecordingAddDepartmentComboBox.FormattingEnabled = True
        Me.eRecordingAddDepartmentComboBox.Location = New System.Drawing.Point(71, 19)
        Me.eRecordingAddDepartmentComboBox.Name = "eRecordingAddDepartmentComboBox"
        Me.eRecordingAddDepartmentComboBox.Size = New System.Drawing.Size(172, 21)
        Me.eRecordingAddDepartmentComboBox.TabIndex = 26
        '
        'eRecordingDepartmentAddButton
        '
        Me.eRecordingDepartmentAddButton.Location = New System.Drawing.Point(249, 18)
        Me.eRecordingDepartmentAddButton.Name = "eRecordingDepartmentAddButton"
        Me.eRecordingDepartmentAddButton.Size = New System.Drawing.Size(43, 23)
        Me.eRecordingDepartmentAddButton.TabIndex = 28
        Me.eRecordingDepartmentAddButton.Text = "Add"
        Me.eRecordingDepartmentAddButton.UseVisualStyleBackColor = True
        '
        'eRecordingDepartmentLookupListView
        '
        Me.eRecordingDepartmentLookupListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.columnId, Me.columnDepartment})
        Me.eRecordingDepartmentLookupListView.FullRowSelect = True
        Me.eRecordingDepartmentLookupListView.GridLines = True
        Me.eRecordingDepartmentLookupListView.HideSelection = False
        Me.eRecordingDepartmentLookupListView.Location = New System.Drawing.Point(13, 45)
        Me.eRecordingDepartmentLookupListView.MultiSelect = False
        Me.eRecordingDepartmentLookupListView.Name = "eRecordingDepartmentLookupListView"
        Me.eRecordingDepartmentLookupListView.Size = New System.Drawing.Size(279, 79)
        Me.eRecordingDepartmentLookupListView.TabIndex = 24
        Me.eRecordingDepartmentLookupListView.UseCompatibleStateImageBehavior = False
        Me.eRecordingDepartmentLookupListView.View = System.Windows.Forms.View.Details
        '
        'columnId
        '
        Me.columnId.Text = "Value"
        Me.columnId.Width = 58
        '
        'columnDepartment
        '
        Me.columnDepartment.Text = "Department"
        Me.columnDepartment.Width = 193
        '
        'eRecordingAddDepartmentValueTextBox
        '
        Me.eRecordingAddDepartmentValueTextBox.Location = New System.Drawing.Point(15, 19)
        Me.eRecordingAddDepartmentValueTextBox.Name = "eRecordingAddDepartmentValueTextBox"
        Me.eRecordingAddDepartmentValueTextBox.Size = New System.Drawing.Size(50, 20)
        Me.eRecordingAddDepartmentValueTextBox.TabIndex = 27
        '
        'eRecordingDepartmentRemoveButton
        '
        Me.eRecordingDepartmentRemoveButton.Enabled = False
        Me.eRecordingDepartmentRemoveButton.Location = New System.Drawing.Point(217, 127)
        Me.eRecordingDepartmentRemoveButton.Name = "eRecordingDepartmentRemoveButton"
        Me.eRecordingDepartmentRemoveButton.Size = New System.Drawing.Size(75, 23)
        Me.eRecordingDepartmentRemoveButton.TabIndex = 25
        Me.eRecordingDepartmentRemoveButton.Text = "Remove"
        Me.eRecordingDepartmentRemoveButton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.eRecordingDepartmentFromPackageRadioButton)
        Me.Panel2.Controls.Add(Me.eRecordingDefaultDepartmentRadioButton)
        Me.Panel2.Location = New System.Drawing.Point(19, 110)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(279, 22)
        Me.Panel2.TabIndex = 446
        '
        'eRecordingDepartmentFromPackageRadioButton
        '
        Me.eRecordingDepartmentFromPackageRadioButton.AutoSize = True
        Me.eRecordingDepartmentFromPackageRadioButton.Location = New System.Drawing.Point(94, 3)
        Me.eRecordingDepartmentFromPackageRadioButton.Name = "eRecordingDepartmentFromPackageRadioButton"
        Me.eRecordingDepartmentFromPackageRadioButton.Size = New System.Drawing.Size(174, 17)
        Me.eRecordingDepartmentFromPackageRadioButton.TabIndex = 6
        Me.eRecordingDepartmentFromPackageRadioButton.Text = "Use Department From Package"
        Me.eRecordingDepartmentFromPackageRadioButton.UseVisualStyleBackColor = True
        '
        'eRecordingDefaultDepartmentRadioButton
        '
        Me.eRecordingDefaultDepartmentRadioButton.AutoSize = True
        Me.eRecordingDefaultDepartmentRadioButton.Checked = True
        Me.eRecordingDefaultDepartmentRadioButton.Location = New System.Drawing.Point(7, 3)
        Me.eRecordingDefaultDepartmentRadioButton.Name = "eRecordingDefaultDepartmentRadioButton"
        Me.eRecordingDefaultDepartmentRadioButton.Size = New System.Drawing.Size(81, 17)
        Me.eRecordingDefaultDepartmentRadioButton.TabIndex = 5
        Me.eRecordingDefaultDepartmentRadioButton.TabStop = True
        Me.eRecordingDefaultDepartmentRadioButton.Text = "Use Default"
        Me.eRecordingDefaultDepartmentRadioButton.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.AddPageOnBottomRadio)
        Me.Panel1.Controls.Add(Me.Label100)
        Me.Panel1.Controls.Add(Me.AddPageOnTopRadio)
        Me.Panel1.Location = New System.Drawing.Point(13, 540)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(290, 70)
        Me.Panel1.TabIndex = 457
        '
        'AddPageOnBottomRadio
        '
        Me.AddPageOnBottomRadio.AutoSize = True
        Me.AddPageOnBottomRadio.Location = New System.Drawing.Point(26, 44)
        Me.AddPageOnBottomRadio.Name = "AddPageOnBottomRadio"
        Me.AddPageOnBottomRadio.Size = New System.Drawing.Size(164, 17)
        Me.AddPageOnBottomRadio.TabIndex = 2
        Me.AddPageOnBottomRadio.TabStop = True
        Me.AddPageOnBottomRadio.Text = "Add the page on bottom (last)"
        Me.AddPageOnBottomRadio.UseVisualStyleBackColor = True
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(4, 9)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(251, 13)
        Me.Label100.TabIndex = 77
        Me.Label100.Text = "When adding a blank page to package documents:"
        '
        'AddPageOnTopRadio
        '
        Me.AddPageOnTopRadio.AutoSize = True
        Me.AddPageOnTopRadio.Location = New System.Drawing.Point(26, 25)
        Me.AddPageOnTopRadio.Name = "AddPageOnTopRadio"
        Me.AddPageOnTopRadio.Size = New System.Drawing.Size(165, 17)
        Me.AddPageOnTopRadio.TabIndex = 1
        Me.AddPageOnTopRadio.TabStop = True
        Me.AddPageOnTopRadio.Text = "Add the page on the top (first)"
        Me.AddPageOnTopRadio.UseVisualStyleBackColor = True
        '
        'cboDepartments
        '
        Me.cboDepartments.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDepartments.FormattingEnabled = True
        Me.cboDepartments.Location = New System.Drawing.Point(108, 83)
        Me.cboDepartments.Name = "cboDepartments"
        Me.cboDepartments.Size = New System.Drawing.Size(178, 21)
        Me.cboDepartments.TabIndex = 436
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(30, 86)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(68, 13)
        Me.Label57.TabIndex = 435
        Me.Label57.Text = "Department:"
        '
        'OptionHeader25
        '
        Me.OptionHeader25.Caption = "Blank Page Options"
        Me.OptionHeader25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader25.Location = New System.Drawing.Point(9, 510)
        Me.OptionHeader25.Name = "OptionHeader25"
        Me.OptionHeader25.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader25.TabIndex = 445
        '
        'txtMortgageTaxDescription
        '
        Me.txtMortgageTaxDescription.Location = New System.Drawing.Point(221, 416)
        Me.txtMortgageTaxDescription.Name = "txtMortgageTaxDescription"
        Me.txtMortgageTaxDescription.Size = New System.Drawing.Size(202, 20)
        Me.txtMortgageTaxDescription.TabIndex = 451
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(218, 400)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(132, 13)
        Me.Label62.TabIndex = 444
        Me.Label62.Text = "Mortgage Tax Description:"
        '
        'txtMortgageTaxFormula
        '
        Me.txtMortgageTaxFormula.Location = New System.Drawing.Point(13, 416)
        Me.txtMortgageTaxFormula.Name = "txtMortgageTaxFormula"
        Me.txtMortgageTaxFormula.Size = New System.Drawing.Size(202, 20)
        Me.txtMortgageTaxFormula.TabIndex = 450
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(10, 400)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(116, 13)
        Me.Label61.TabIndex = 443
        Me.Label61.Text = "Mortgage Tax Formula:"
        '
        'txtDeedTaxDescription
        '
        Me.txtDeedTaxDescription.Location = New System.Drawing.Point(221, 369)
        Me.txtDeedTaxDescription.Name = "txtDeedTaxDescription"
        Me.txtDeedTaxDescription.Size = New System.Drawing.Size(202, 20)
        Me.txtDeedTaxDescription.TabIndex = 449
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(218, 353)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(113, 13)
        Me.Label60.TabIndex = 442
        Me.Label60.Text = "Deed Tax Description:"
        '
        'OptionHeader19
        '
        Me.OptionHeader19.Caption = "Tax Options"
        Me.OptionHeader19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader19.Location = New System.Drawing.Point(9, 310)
        Me.OptionHeader19.Name = "OptionHeader19"
        Me.OptionHeader19.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader19.TabIndex = 440
        '
        'txtDeedTaxFormula
        '
        Me.txtDeedTaxFormula.Location = New System.Drawing.Point(13, 369)
        Me.txtDeedTaxFormula.Name = "txtDeedTaxFormula"
        Me.txtDeedTaxFormula.Size = New System.Drawing.Size(202, 20)
        Me.txtDeedTaxFormula.TabIndex = 448
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(10, 353)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(97, 13)
        Me.Label58.TabIndex = 441
        Me.Label58.Text = "Deed Tax Formula:"
        '
        'radErecConvertCase
        '
        Me.radErecConvertCase.AutoSize = True
        Me.radErecConvertCase.Location = New System.Drawing.Point(358, 146)
        Me.radErecConvertCase.Name = "radErecConvertCase"
        Me.radErecConvertCase.Size = New System.Drawing.Size(185, 17)
        Me.radErecConvertCase.TabIndex = 439
        Me.radErecConvertCase.TabStop = True
        Me.radErecConvertCase.Text = "Convert party name to upper case"
        Me.radErecConvertCase.UseVisualStyleBackColor = True
        '
        'radErecPreserveCase
        '
        Me.radErecPreserveCase.AutoSize = True
        Me.radErecPreserveCase.Location = New System.Drawing.Point(358, 124)
        Me.radErecPreserveCase.Name = "radErecPreserveCase"
        Me.radErecPreserveCase.Size = New System.Drawing.Size(148, 17)
        Me.radErecPreserveCase.TabIndex = 438
        Me.radErecPreserveCase.TabStop = True
        Me.radErecPreserveCase.Text = "Preserve party name case"
        Me.radErecPreserveCase.UseVisualStyleBackColor = True
        '
        'GrantorGranteeNameFormatControl
        '
        Me.GrantorGranteeNameFormatControl.CurrentFormat = ""
        Me.GrantorGranteeNameFormatControl.Format = PartyFormatType.Document
        Me.GrantorGranteeNameFormatControl.Location = New System.Drawing.Point(330, 56)
        Me.GrantorGranteeNameFormatControl.Margin = New System.Windows.Forms.Padding(0)
        Me.GrantorGranteeNameFormatControl.Name = "GrantorGranteeNameFormatControl"
        Me.GrantorGranteeNameFormatControl.Size = New System.Drawing.Size(288, 65)
        Me.GrantorGranteeNameFormatControl.TabIndex = 437
        '
        'OptionHeader15
        '
        Me.OptionHeader15.Caption = "eReceipt options"
        Me.OptionHeader15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader15.Location = New System.Drawing.Point(9, 19)
        Me.OptionHeader15.Name = "OptionHeader15"
        Me.OptionHeader15.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader15.TabIndex = 432
        '
        'cboCashDrawers
        '
        Me.cboCashDrawers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCashDrawers.FormattingEnabled = True
        Me.cboCashDrawers.Location = New System.Drawing.Point(108, 56)
        Me.cboCashDrawers.Name = "cboCashDrawers"
        Me.cboCashDrawers.Size = New System.Drawing.Size(178, 21)
        Me.cboCashDrawers.TabIndex = 434
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(30, 59)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(72, 13)
        Me.Label84.TabIndex = 433
        Me.Label84.Text = "Cash drawer:"
        '
        'eRecOtherMarginBottomWarning
        '
        Me.eRecOtherMarginBottomWarning.AutoSize = True
        Me.eRecOtherMarginBottomWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecOtherMarginBottomWarning.ForeColor = System.Drawing.Color.Maroon
        Me.eRecOtherMarginBottomWarning.Location = New System.Drawing.Point(479, 730)
        Me.eRecOtherMarginBottomWarning.Name = "eRecOtherMarginBottomWarning"
        Me.eRecOtherMarginBottomWarning.Size = New System.Drawing.Size(13, 17)
        Me.eRecOtherMarginBottomWarning.TabIndex = 486
        Me.eRecOtherMarginBottomWarning.Text = "*"
        Me.eRecOtherMarginBottomWarning.Visible = False
        '
        'eRecOtherMarginRightWarning
        '
        Me.eRecOtherMarginRightWarning.AutoSize = True
        Me.eRecOtherMarginRightWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecOtherMarginRightWarning.ForeColor = System.Drawing.Color.Maroon
        Me.eRecOtherMarginRightWarning.Location = New System.Drawing.Point(377, 730)
        Me.eRecOtherMarginRightWarning.Name = "eRecOtherMarginRightWarning"
        Me.eRecOtherMarginRightWarning.Size = New System.Drawing.Size(13, 17)
        Me.eRecOtherMarginRightWarning.TabIndex = 485
        Me.eRecOtherMarginRightWarning.Text = "*"
        Me.eRecOtherMarginRightWarning.Visible = False
        '
        'eRecOtherMarginTopWarning
        '
        Me.eRecOtherMarginTopWarning.AutoSize = True
        Me.eRecOtherMarginTopWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecOtherMarginTopWarning.ForeColor = System.Drawing.Color.Maroon
        Me.eRecOtherMarginTopWarning.Location = New System.Drawing.Point(285, 730)
        Me.eRecOtherMarginTopWarning.Name = "eRecOtherMarginTopWarning"
        Me.eRecOtherMarginTopWarning.Size = New System.Drawing.Size(13, 17)
        Me.eRecOtherMarginTopWarning.TabIndex = 484
        Me.eRecOtherMarginTopWarning.Text = "*"
        Me.eRecOtherMarginTopWarning.Visible = False
        '
        'eRecOtherMarginLeftWarning
        '
        Me.eRecOtherMarginLeftWarning.AutoSize = True
        Me.eRecOtherMarginLeftWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecOtherMarginLeftWarning.ForeColor = System.Drawing.Color.Maroon
        Me.eRecOtherMarginLeftWarning.Location = New System.Drawing.Point(202, 730)
        Me.eRecOtherMarginLeftWarning.Name = "eRecOtherMarginLeftWarning"
        Me.eRecOtherMarginLeftWarning.Size = New System.Drawing.Size(13, 17)
        Me.eRecOtherMarginLeftWarning.TabIndex = 483
        Me.eRecOtherMarginLeftWarning.Text = "*"
        Me.eRecOtherMarginLeftWarning.Visible = False
        '
        'eRecFirstMarginBottomWarning
        '
        Me.eRecFirstMarginBottomWarning.AutoSize = True
        Me.eRecFirstMarginBottomWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecFirstMarginBottomWarning.ForeColor = System.Drawing.Color.Maroon
        Me.eRecFirstMarginBottomWarning.Location = New System.Drawing.Point(479, 702)
        Me.eRecFirstMarginBottomWarning.Name = "eRecFirstMarginBottomWarning"
        Me.eRecFirstMarginBottomWarning.Size = New System.Drawing.Size(13, 17)
        Me.eRecFirstMarginBottomWarning.TabIndex = 482
        Me.eRecFirstMarginBottomWarning.Text = "*"
        Me.eRecFirstMarginBottomWarning.Visible = False
        '
        'eRecFirstMarginRightWarning
        '
        Me.eRecFirstMarginRightWarning.AutoSize = True
        Me.eRecFirstMarginRightWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecFirstMarginRightWarning.ForeColor = System.Drawing.Color.Maroon
        Me.eRecFirstMarginRightWarning.Location = New System.Drawing.Point(377, 702)
        Me.eRecFirstMarginRightWarning.Name = "eRecFirstMarginRightWarning"
        Me.eRecFirstMarginRightWarning.Size = New System.Drawing.Size(13, 17)
        Me.eRecFirstMarginRightWarning.TabIndex = 481
        Me.eRecFirstMarginRightWarning.Text = "*"
        Me.eRecFirstMarginRightWarning.Visible = False
        '
        'eRecFirstMarginTopWarning
        '
        Me.eRecFirstMarginTopWarning.AutoSize = True
        Me.eRecFirstMarginTopWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecFirstMarginTopWarning.ForeColor = System.Drawing.Color.Maroon
        Me.eRecFirstMarginTopWarning.Location = New System.Drawing.Point(285, 702)
        Me.eRecFirstMarginTopWarning.Name = "eRecFirstMarginTopWarning"
        Me.eRecFirstMarginTopWarning.Size = New System.Drawing.Size(13, 17)
        Me.eRecFirstMarginTopWarning.TabIndex = 480
        Me.eRecFirstMarginTopWarning.Text = "*"
        Me.eRecFirstMarginTopWarning.Visible = False
        '
        'eRecFirstMarginLeftWarning
        '
        Me.eRecFirstMarginLeftWarning.AutoSize = True
        Me.eRecFirstMarginLeftWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.eRecFirstMarginLeftWarning.ForeColor = System.Drawing.Color.Maroon
        Me.eRecFirstMarginLeftWarning.Location = New System.Drawing.Point(202, 702)
        Me.eRecFirstMarginLeftWarning.Name = "eRecFirstMarginLeftWarning"
        Me.eRecFirstMarginLeftWarning.Size = New System.Drawing.Size(13, 17)
        Me.eRecFirstMarginLeftWarning.TabIndex = 479
        Me.eRecFirstMarginLeftWarning.Text = "*"
        Me.eRecFirstMarginLeftWarning.Visible = False
        '
        'eRecordingOptionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ERecOtherPageBottomMarginTextBox)
        Me.Controls.Add(Me.ERecOtherPageRightMarginTextBox)
        Me.Controls.Add(Me.ERecOtherPageTopMarginTextBox)
        Me.Controls.Add(Me.Label141)
        Me.Controls.Add(Me.Label142)
        Me.Controls.Add(Me.Label143)
        Me.Controls.Add(Me.Label144)
        Me.Controls.Add(Me.ERecOtherPageLeftMarginTextBox)
        Me.Controls.Add(Me.ERecFirstPageBottomMarginTextBox)
        Me.Controls.Add(Me.ERecFirstPageRightMarginTextBox)
        Me.Controls.Add(Me.ERecFirstPageTopMarginTextBox)
        Me.Controls.Add(Me.Label140)
        Me.Controls.Add(Me.Label139)
        Me.Controls.Add(Me.Label138)
        Me.Controls.Add(Me.Label137)
        Me.Controls.Add(Me.ERecOtherPageMarginsWarningLabel)
        Me.Controls.Add(Me.ERecFirstPageMarginsWarningLabel)
        Me.Controls.Add(Me.ERecFirstPageLeftMarginTextBox)
        Me.Controls.Add(Me.Label136)
        Me.Controls.Add(Me.Label135)
        Me.Controls.Add(Me.DefaultPackageTimeCheckBox)
        Me.Controls.Add(Me.OptionHeader31)
        Me.Controls.Add(Me.PublicTrusteeTaxDescriptionTextBox)
        Me.Controls.Add(Me.Label104)
        Me.Controls.Add(Me.PublicTrusteeTaxFormulaTextBox)
        Me.Controls.Add(Me.Label105)
        Me.Controls.Add(Me.eRecordingDepartmentTranslationGroupBox)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cboDepartments)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.OptionHeader25)
        Me.Controls.Add(Me.txtMortgageTaxDescription)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.txtMortgageTaxFormula)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.txtDeedTaxDescription)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.OptionHeader19)
        Me.Controls.Add(Me.txtDeedTaxFormula)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.radErecConvertCase)
        Me.Controls.Add(Me.radErecPreserveCase)
        Me.Controls.Add(Me.GrantorGranteeNameFormatControl)
        Me.Controls.Add(Me.OptionHeader15)
        Me.Controls.Add(Me.cboCashDrawers)
        Me.Controls.Add(Me.Label84)
        Me.Controls.Add(Me.eRecOtherMarginBottomWarning)
        Me.Controls.Add(Me.eRecOtherMarginRightWarning)
        Me.Controls.Add(Me.eRecOtherMarginTopWarning)
        Me.Controls.Add(Me.eRecOtherMarginLeftWarning)
        Me.Controls.Add(Me.eRecFirstMarginBottomWarning)
        Me.Controls.Add(Me.eRecFirstMarginRightWarning)
        Me.Controls.Add(Me.eRecFirstMarginTopWarning)
        Me.Controls.Add(Me.eRecFirstMarginLeftWarning)
        Me.Name = "eRecordingOptionControl"
        Me.Size = New System.Drawing.Size(666, 768)
        Me.eRecordingDepartmentTranslationGroupBox.ResumeLayout(False)
        Me.eRecordingDepartmentTranslationGroupBox.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ERecOtherPageBottomMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ERecOtherPageRightMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ERecOtherPageTopMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents ERecOtherPageLeftMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ERecFirstPageBottomMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ERecFirstPageRightMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ERecFirstPageTopMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents ERecOtherPageMarginsWarningLabel As System.Windows.Forms.Label
    Friend WithEvents ERecFirstPageMarginsWarningLabel As System.Windows.Forms.Label
    Friend WithEvents ERecFirstPageLeftMarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents DefaultPackageTimeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OptionHeader31 As OptionHeader
    Friend WithEvents PublicTrusteeTaxDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents PublicTrusteeTaxFormulaTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents eRecordingDepartmentTranslationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents eRecordingAddDepartmentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents eRecordingDepartmentAddButton As System.Windows.Forms.Button
    Friend WithEvents eRecordingDepartmentLookupListView As System.Windows.Forms.ListView
    Friend WithEvents columnId As System.Windows.Forms.ColumnHeader
    Friend WithEvents columnDepartment As System.Windows.Forms.ColumnHeader
    Friend WithEvents eRecordingAddDepartmentValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents eRecordingDepartmentRemoveButton As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents eRecordingDepartmentFromPackageRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents eRecordingDefaultDepartmentRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents AddPageOnBottomRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents AddPageOnTopRadio As System.Windows.Forms.RadioButton
    Friend WithEvents cboDepartments As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents OptionHeader25 As OptionHeader
    Friend WithEvents txtMortgageTaxDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtMortgageTaxFormula As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtDeedTaxDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents OptionHeader19 As OptionHeader
    Friend WithEvents txtDeedTaxFormula As System.Windows.Forms.TextBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents radErecConvertCase As System.Windows.Forms.RadioButton
    Friend WithEvents radErecPreserveCase As System.Windows.Forms.RadioButton
    Friend WithEvents GrantorGranteeNameFormatControl As GrantorGranteeNameFormatControl
    Friend WithEvents OptionHeader15 As OptionHeader
    Friend WithEvents cboCashDrawers As System.Windows.Forms.ComboBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents eRecOtherMarginBottomWarning As System.Windows.Forms.Label
    Friend WithEvents eRecOtherMarginRightWarning As System.Windows.Forms.Label
    Friend WithEvents eRecOtherMarginTopWarning As System.Windows.Forms.Label
    Friend WithEvents eRecOtherMarginLeftWarning As System.Windows.Forms.Label
    Friend WithEvents eRecFirstMarginBottomWarning As System.Windows.Forms.Label
    Friend WithEvents eRecFirstMarginRightWarning As System.Windows.Forms.Label
    Friend WithEvents eRecFirstMarginTopWarning As System.Windows.Forms.Label
    Friend WithEvents eRecFirstMarginLeftWarning As System.Windows.Forms.Label

End Class
End Namespace
