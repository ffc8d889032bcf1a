Namespace BrateNo
Partial Class frmDocument
    Inherits BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        '
        'Label22
        '
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "Block:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 51)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Lot (Start-End):"
        '
        'lglGrid
        '
        Me.lglGrid.ActiveColor1 = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lglGrid.ActiveColor2 = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lglGrid.Color1 = System.Drawing.Color.White
        Me.lglGrid.Color2 = System.Drawing.Color.Gainsboro
        Me.lglGrid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lglGrid.GutterWidth = CType(6, Long)
        Me.lglGrid.Location = New System.Drawing.Point(251, 94)
        Me.lglGrid.LotDisplayMode = False
        Me.lglGrid.Name = "lglGrid"
        Me.lglGrid.SelectorColor = System.Drawing.Color.LightGray
        Me.lglGrid.SelectorSize = CType(70, Long)
        Me.lglGrid.Size = New System.Drawing.Size(120, 120)
        Me.lglGrid.TabIndex = 17
        Me.lglGrid.TabStop = False
        Me.lglGrid.UseSixtyFourthsSections = False
        Me.lglGrid.Value = Nothing
        '
        'LegalCityReadOnlyTextBox
        '
        Me.LegalCityReadOnlyTextBox.Location = New System.Drawing.Point(3, 19)
        Me.LegalCityReadOnlyTextBox.Name = "LegalCityReadOnlyTextBox"
        Me.LegalCityReadOnlyTextBox.ReadOnly = True
        Me.LegalCityReadOnlyTextBox.Size = New System.Drawing.Size(136, 21)
        Me.LegalCityReadOnlyTextBox.TabIndex = 37
        Me.LegalCityReadOnlyTextBox.Visible = False
        '
        'LegalSubdivisionReadOnlyTextBox
        '
        Me.LegalSubdivisionReadOnlyTextBox.Location = New System.Drawing.Point(155, 19)
        Me.LegalSubdivisionReadOnlyTextBox.Name = "LegalSubdivisionReadOnlyTextBox"
        Me.LegalSubdivisionReadOnlyTextBox.ReadOnly = True
        Me.LegalSubdivisionReadOnlyTextBox.Size = New System.Drawing.Size(191, 21)
        Me.LegalSubdivisionReadOnlyTextBox.TabIndex = 38
        Me.LegalSubdivisionReadOnlyTextBox.Visible = False
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(3, 3)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(27, 13)
        Me.lblCity.TabIndex = 0
        Me.lblCity.Text = "City:"
        '
        'lblSubdivision
        '
        Me.lblSubdivision.AutoSize = True
        Me.lblSubdivision.Location = New System.Drawing.Point(155, 3)
        Me.lblSubdivision.Name = "lblSubdivision"
        Me.lblSubdivision.Size = New System.Drawing.Size(64, 13)
        Me.lblSubdivision.TabIndex = 2
        Me.lblSubdivision.Text = "Subdivision:"
        '
        'AbstractNumberTextBox
        '
        Me.AbstractNumberTextBox.Location = New System.Drawing.Point(155, 67)
        Me.AbstractNumberTextBox.Name = "AbstractNumberTextBox"
        Me.AbstractNumberTextBox.Properties.Mask.EditMask = "\d{0,} "
        Me.AbstractNumberTextBox.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.AbstractNumberTextBox.Size = New System.Drawing.Size(68, 20)
        Me.AbstractNumberTextBox.TabIndex = 10
        '
        'SurveyNameReadOnlyTextBox
        '
        Me.SurveyNameReadOnlyTextBox.Enabled = False
        Me.SurveyNameReadOnlyTextBox.Location = New System.Drawing.Point(229, 67)
        Me.SurveyNameReadOnlyTextBox.Name = "SurveyNameReadOnlyTextBox"
        Me.SurveyNameReadOnlyTextBox.ReadOnly = True
        Me.SurveyNameReadOnlyTextBox.Size = New System.Drawing.Size(142, 21)
        Me.SurveyNameReadOnlyTextBox.TabIndex = 12
        '
        'SurveyNameComboBox
        '
        Me.SurveyNameComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.SurveyNameComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.SurveyNameComboBox.Enabled = False
        Me.SurveyNameComboBox.Location = New System.Drawing.Point(229, 67)
        Me.SurveyNameComboBox.Name = "SurveyNameComboBox"
        Me.SurveyNameComboBox.Size = New System.Drawing.Size(142, 21)
        Me.SurveyNameComboBox.TabIndex = 12
        Me.SurveyNameComboBox.Visible = False
        '
        'lblTRS2
        '
        Me.lblTRS2.AutoSize = True
        Me.lblTRS2.Location = New System.Drawing.Point(229, 51)
        Me.lblTRS2.Name = "lblTRS2"
        Me.lblTRS2.Size = New System.Drawing.Size(42, 13)
        Me.lblTRS2.TabIndex = 11
        Me.lblTRS2.Text = "Range:"
        '
        'lblTRS1
        '
        Me.lblTRS1.AutoSize = True
        Me.lblTRS1.Location = New System.Drawing.Point(155, 51)
        Me.lblTRS1.Name = "lblTRS1"
        Me.lblTRS1.Size = New System.Drawing.Size(56, 13)
        Me.lblTRS1.TabIndex = 9
        Me.lblTRS1.Text = "Township:"
        '
        'lblTRS3
        '
        Me.lblTRS3.AutoSize = True
        Me.lblTRS3.Location = New System.Drawing.Point(303, 51)
        Me.lblTRS3.Name = "lblTRS3"
        Me.lblTRS3.Size = New System.Drawing.Size(46, 13)
        Me.lblTRS3.TabIndex = 13
        Me.lblTRS3.Text = "Section:"
        '
        'tabExtended
        '
        Me.tabExtended.Controls.Add(Me.gcFields)
        Me.tabExtended.Name = "tabExtended"
        Me.tabExtended.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tabExtended.Size = New System.Drawing.Size(378, 462)
        Me.tabExtended.TabStop = True
        Me.tabExtended.Text = "Extended"
        '
        'gcFields
        '
        Me.gcFields.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcFields.Location = New System.Drawing.Point(6, 3)
        Me.gcFields.MainView = Me.gvFields
        Me.gcFields.Name = "gcFields"
        Me.gcFields.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.riText, Me.riCheck, Me.riDate, Me.riCombo})
        Me.gcFields.Size = New System.Drawing.Size(366, 456)
        Me.gcFields.TabIndex = 1
        Me.gcFields.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvFields})
        '
        'gvFields
        '
        Me.gvFields.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcolFieldID, Me.gcolFieldName, Me.gcolFieldValue, Me.gcolFieldType})
        Me.gvFields.GridControl = Me.gcFields
        Me.gvFields.Name = "gvFields"
        Me.gvFields.OptionsCustomization.AllowColumnMoving = False
        Me.gvFields.OptionsCustomization.AllowFilter = False
        Me.gvFields.OptionsCustomization.AllowGroup = False
        Me.gvFields.OptionsCustomization.AllowSort = False
        Me.gvFields.OptionsView.ShowGroupPanel = False
        Me.gvFields.OptionsView.ShowIndicator = False
        '
        'gcolFieldID
        '
        Me.gcolFieldID.Caption = "FieldID"
        Me.gcolFieldID.FieldName = "FieldID"
        Me.gcolFieldID.Name = "gcolFieldID"
        Me.gcolFieldID.OptionsColumn.AllowEdit = False
        Me.gcolFieldID.OptionsColumn.AllowFocus = False
        Me.gcolFieldID.OptionsColumn.ReadOnly = True
        '
        'gcolFieldName
        '
        Me.gcolFieldName.Caption = "Name"
        Me.gcolFieldName.FieldName = "FieldName"
        Me.gcolFieldName.Name = "gcolFieldName"
        Me.gcolFieldName.OptionsColumn.AllowEdit = False
        Me.gcolFieldName.OptionsColumn.AllowFocus = False
        Me.gcolFieldName.OptionsColumn.ReadOnly = True
        Me.gcolFieldName.Visible = True
        Me.gcolFieldName.VisibleIndex = 0
        Me.gcolFieldName.Width = 132
        '
        'gcolFieldValue
        '
        Me.gcolFieldValue.Caption = "Value"
        Me.gcolFieldValue.FieldName = "FieldValue"
        Me.gcolFieldValue.Name = "gcolFieldValue"
        Me.gcolFieldValue.Visible = True
        Me.gcolFieldValue.VisibleIndex = 1
        Me.gcolFieldValue.Width = 240
        '
        'gcolFieldType
        '
        Me.gcolFieldType.Caption = "Field Type"
        Me.gcolFieldType.FieldName = "FieldType"
        Me.gcolFieldType.Name = "gcolFieldType"
        '
        'riText
        '
        Me.riText.AutoHeight = False
        Me.riText.Name = "riText"
        '
        'riCheck
        '
        Me.riCheck.AutoHeight = False
        Me.riCheck.Name = "riCheck"
        '
        'riDate
        '
        Me.riDate.AutoHeight = False
        Me.riDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riDate.Name = "riDate"
        '
        'riCombo
        '
        Me.riCombo.AutoHeight = False
        Me.riCombo.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.riCombo.Name = "riCombo"
        '
        'tabAssessors
        '
        Me.tabAssessors.Controls.Add(Me.btnAddAssessor)
        Me.tabAssessors.Controls.Add(Me.btnEditAssessor)
        Me.tabAssessors.Controls.Add(Me.btnMap)
        Me.tabAssessors.Controls.Add(Me.lblAssessorCount)
        Me.tabAssessors.Controls.Add(Me.linkSelectNoneAssessors)
        Me.tabAssessors.Controls.Add(Me.linkSelectAllAssessors)
        Me.tabAssessors.Controls.Add(Me.txtAssessorTo)
        Me.tabAssessors.Controls.Add(Me.txtAssessorFrom)
        Me.tabAssessors.Controls.Add(Me.Label25)
        Me.tabAssessors.Controls.Add(Me.btnDeleteAssessor)
        Me.tabAssessors.Controls.Add(Me.Label24)
        Me.tabAssessors.Controls.Add(Me.lvwAssessors)
        Me.tabAssessors.Name = "tabAssessors"
        Me.tabAssessors.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tabAssessors.Size = New System.Drawing.Size(378, 462)
        Me.tabAssessors.TabStop = True
        Me.tabAssessors.Text = "Assessors"
        '
        'btnAddAssessor
        '
        Me.btnAddAssessor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddAssessor.Location = New System.Drawing.Point(263, 18)
        Me.btnAddAssessor.Name = "btnAddAssessor"
        Me.btnAddAssessor.Size = New System.Drawing.Size(54, 23)
        Me.btnAddAssessor.TabIndex = 4
        Me.btnAddAssessor.Text = "Add"
        Me.btnAddAssessor.UseVisualStyleBackColor = True
        '
        'btnEditAssessor
        '
        Me.btnEditAssessor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditAssessor.Location = New System.Drawing.Point(319, 18)
        Me.btnEditAssessor.Name = "btnEditAssessor"
        Me.btnEditAssessor.Size = New System.Drawing.Size(54, 23)
        Me.btnEditAssessor.TabIndex = 5
        Me.btnEditAssessor.Text = "Edit"
        Me.btnEditAssessor.UseVisualStyleBackColor = True
        '
        'btnMap
        '
        Me.btnMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMap.Location = New System.Drawing.Point(235, 434)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(65, 23)
        Me.btnMap.TabIndex = 9
        Me.btnMap.Text = "Map It"
        Me.btnMap.UseVisualStyleBackColor = True
        '
        'lblAssessorCount
        '
        Me.lblAssessorCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAssessorCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAssessorCount.Location = New System.Drawing.Point(9, 410)
        Me.lblAssessorCount.Name = "lblAssessorCount"
        Me.lblAssessorCount.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.lblAssessorCount.Size = New System.Drawing.Size(363, 21)
        Me.lblAssessorCount.TabIndex = 8
        Me.lblAssessorCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'linkSelectNoneAssessors
        '
        Me.linkSelectNoneAssessors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkSelectNoneAssessors.AutoSize = True
        Me.linkSelectNoneAssessors.Location = New System.Drawing.Point(62, 439)
        Me.linkSelectNoneAssessors.Name = "linkSelectNoneAssessors"
        Me.linkSelectNoneAssessors.Size = New System.Drawing.Size(32, 13)
        Me.linkSelectNoneAssessors.TabIndex = 8
        Me.linkSelectNoneAssessors.TabStop = True
        Me.linkSelectNoneAssessors.Text = "Clear"
        '
        'linkSelectAllAssessors
        '
        Me.linkSelectAllAssessors.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkSelectAllAssessors.AutoSize = True
        Me.linkSelectAllAssessors.Location = New System.Drawing.Point(6, 439)
        Me.linkSelectAllAssessors.Name = "linkSelectAllAssessors"
        Me.linkSelectAllAssessors.Size = New System.Drawing.Size(49, 13)
        Me.linkSelectAllAssessors.TabIndex = 7
        Me.linkSelectAllAssessors.TabStop = True
        Me.linkSelectAllAssessors.Text = "Select all"
        '
        'txtAssessorTo
        '
        Me.txtAssessorTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssessorTo.Location = New System.Drawing.Point(134, 20)
        Me.txtAssessorTo.Name = "txtAssessorTo"
        Me.txtAssessorTo.Properties.MaxLength = 20
        Me.txtAssessorTo.Size = New System.Drawing.Size(125, 20)
        Me.txtAssessorTo.TabIndex = 3
        '
        'txtAssessorFrom
        '
        Me.txtAssessorFrom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAssessorFrom.Location = New System.Drawing.Point(9, 20)
        Me.txtAssessorFrom.Name = "txtAssessorFrom"
        Me.txtAssessorFrom.Properties.MaxLength = 20
        Me.txtAssessorFrom.Size = New System.Drawing.Size(121, 20)
        Me.txtAssessorFrom.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(131, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(112, 13)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Range End (optional):"
        '
        'btnDeleteAssessor
        '
        Me.btnDeleteAssessor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteAssessor.Location = New System.Drawing.Point(307, 434)
        Me.btnDeleteAssessor.Name = "btnDeleteAssessor"
        Me.btnDeleteAssessor.Size = New System.Drawing.Size(65, 23)
        Me.btnDeleteAssessor.TabIndex = 10
        Me.btnDeleteAssessor.Text = "Delete"
        Me.btnDeleteAssessor.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Number:"
        '
        'lvwAssessors
        '
        Me.lvwAssessors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwAssessors.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9})
        Me.lvwAssessors.FullRowSelect = True
        Me.lvwAssessors.Location = New System.Drawing.Point(9, 46)
        Me.lvwAssessors.Name = "lvwAssessors"
        Me.lvwAssessors.Size = New System.Drawing.Size(363, 361)
        Me.lvwAssessors.TabIndex = 6
        Me.lvwAssessors.UseCompatibleStateImageBehavior = False
        Me.lvwAssessors.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Number"
        Me.ColumnHeader9.Width = 300
        '
        'tabCollateral
        '
        Me.tabCollateral.Controls.Add(Me.btnEditCollateral)
        Me.tabCollateral.Controls.Add(Me.txtCollateralYear)
        Me.tabCollateral.Controls.Add(Me.linkClearCollateral)
        Me.tabCollateral.Controls.Add(Me.linkSelectAllCollateral)
        Me.tabCollateral.Controls.Add(Me.lvwCollateral)
        Me.tabCollateral.Controls.Add(Me.btnDeleteCollateral)
        Me.tabCollateral.Controls.Add(Me.txtCollateralNotes)
        Me.tabCollateral.Controls.Add(Me.Label33)
        Me.tabCollateral.Controls.Add(Me.txtCollateralVIN)
        Me.tabCollateral.Controls.Add(Me.Label32)
        Me.tabCollateral.Controls.Add(Me.txtCollateralMake)
        Me.tabCollateral.Controls.Add(Me.Label29)
        Me.tabCollateral.Controls.Add(Me.btnAddCollateral)
        Me.tabCollateral.Controls.Add(Me.Label28)
        Me.tabCollateral.Name = "tabCollateral"
        Me.tabCollateral.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.tabCollateral.Size = New System.Drawing.Size(378, 462)
        Me.tabCollateral.TabStop = True
        Me.tabCollateral.Text = "Collateral"
        '
        'btnEditCollateral
        '
        Me.btnEditCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditCollateral.Location = New System.Drawing.Point(320, 57)
        Me.btnEditCollateral.Name = "btnEditCollateral"
        Me.btnEditCollateral.Size = New System.Drawing.Size(52, 23)
        Me.btnEditCollateral.TabIndex = 13
        Me.btnEditCollateral.Text = "Edit"
        Me.btnEditCollateral.UseVisualStyleBackColor = True
        '
        'txtCollateralYear
        '
        Me.txtCollateralYear.Location = New System.Drawing.Point(6, 20)
        Me.txtCollateralYear.Name = "txtCollateralYear"
        Me.txtCollateralYear.Properties.Mask.EditMask = "####"
        Me.txtCollateralYear.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.txtCollateralYear.Properties.Mask.ShowPlaceHolders = False
        Me.txtCollateralYear.Properties.MaxLength = 4
        Me.txtCollateralYear.Size = New System.Drawing.Size(63, 20)
        Me.txtCollateralYear.TabIndex = 1
        '
        'linkClearCollateral
        '
        Me.linkClearCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkClearCollateral.AutoSize = True
        Me.linkClearCollateral.Location = New System.Drawing.Point(62, 435)
        Me.linkClearCollateral.Name = "linkClearCollateral"
        Me.linkClearCollateral.Size = New System.Drawing.Size(32, 13)
        Me.linkClearCollateral.TabIndex = 12
        Me.linkClearCollateral.TabStop = True
        Me.linkClearCollateral.Text = "Clear"
        '
        'linkSelectAllCollateral
        '
        Me.linkSelectAllCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.linkSelectAllCollateral.AutoSize = True
        Me.linkSelectAllCollateral.Location = New System.Drawing.Point(6, 435)
        Me.linkSelectAllCollateral.Name = "linkSelectAllCollateral"
        Me.linkSelectAllCollateral.Size = New System.Drawing.Size(49, 13)
        Me.linkSelectAllCollateral.TabIndex = 11
        Me.linkSelectAllCollateral.TabStop = True
        Me.linkSelectAllCollateral.Text = "Select all"
        '
        'lvwCollateral
        '
        Me.lvwCollateral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwCollateral.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.lvwCollateral.FullRowSelect = True
        Me.lvwCollateral.HideSelection = False
        Me.lvwCollateral.Location = New System.Drawing.Point(9, 86)
        Me.lvwCollateral.Name = "lvwCollateral"
        Me.lvwCollateral.Size = New System.Drawing.Size(363, 342)
        Me.lvwCollateral.TabIndex = 9
        Me.lvwCollateral.UseCompatibleStateImageBehavior = False
        Me.lvwCollateral.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Year"
        Me.ColumnHeader10.Width = 40
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Make"
        Me.ColumnHeader11.Width = 105
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "VIN"
        Me.ColumnHeader12.Width = 120
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Notes"
        Me.ColumnHeader13.Width = 80
        '
        'btnDeleteCollateral
        '
        Me.btnDeleteCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteCollateral.Location = New System.Drawing.Point(307, 434)
        Me.btnDeleteCollateral.Name = "btnDeleteCollateral"
        Me.btnDeleteCollateral.Size = New System.Drawing.Size(65, 23)
        Me.btnDeleteCollateral.TabIndex = 10
        Me.btnDeleteCollateral.Text = "Delete"
        Me.btnDeleteCollateral.UseVisualStyleBackColor = True
        '
        'txtCollateralNotes
        '
        Me.txtCollateralNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCollateralNotes.Location = New System.Drawing.Point(9, 59)
        Me.txtCollateralNotes.MaxLength = 512
        Me.txtCollateralNotes.Name = "txtCollateralNotes"
        Me.txtCollateralNotes.Size = New System.Drawing.Size(245, 21)
        Me.txtCollateralNotes.TabIndex = 7
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 43)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(39, 13)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Notes:"
        '
        'txtCollateralVIN
        '
        Me.txtCollateralVIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCollateralVIN.Location = New System.Drawing.Point(192, 20)
        Me.txtCollateralVIN.MaxLength = 25
        Me.txtCollateralVIN.Name = "txtCollateralVIN"
        Me.txtCollateralVIN.Size = New System.Drawing.Size(180, 21)
        Me.txtCollateralVIN.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(189, 4)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(28, 13)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "VIN:"
        '
        'txtCollateralMake
        '
        Me.txtCollateralMake.Location = New System.Drawing.Point(75, 20)
        Me.txtCollateralMake.MaxLength = 20
        Me.txtCollateralMake.Name = "txtCollateralMake"
        Me.txtCollateralMake.Size = New System.Drawing.Size(108, 21)
        Me.txtCollateralMake.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(75, 4)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 13)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Make:"
        '
        'btnAddCollateral
        '
        Me.btnAddCollateral.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddCollateral.Location = New System.Drawing.Point(260, 57)
        Me.btnAddCollateral.Name = "btnAddCollateral"
        Me.btnAddCollateral.Size = New System.Drawing.Size(54, 23)
        Me.btnAddCollateral.TabIndex = 8
        Me.btnAddCollateral.Text = "Add"
        Me.btnAddCollateral.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 4)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(33, 13)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Year:"
        '
        'splitImaging
        '
        Me.splitImaging.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitImaging.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splitImaging.Location = New System.Drawing.Point(0, 0)
        Me.splitImaging.Name = "splitImaging"
        '
        'splitImaging.Panel1
        '
        Me.splitImaging.Panel1.Controls.Add(Me.FocusCatcherTextBox)
        Me.splitImaging.Panel1.Controls.Add(Me.ImageControl)
        Me.splitImaging.Panel1.Controls.Add(Me.NonValidatedPictureBox)
        '
        'splitImaging.Panel2
        '
        Me.splitImaging.Panel2.Controls.Add(Me.tvThumbs)
        Me.splitImaging.Panel2.Controls.Add(Me.Panel1)
        Me.splitImaging.Panel2Collapsed = True
        Me.splitImaging.Size = New System.Drawing.Size(606, 596)
        Me.splitImaging.SplitterDistance = 420
        Me.splitImaging.TabIndex = 0
        '
        'FocusCatcherTextBox
        '
        Me.FocusCatcherTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FocusCatcherTextBox.Location = New System.Drawing.Point(-150, -150)
        Me.FocusCatcherTextBox.MaxLength = 40
        Me.FocusCatcherTextBox.Name = "FocusCatcherTextBox"
        Me.FocusCatcherTextBox.Size = New System.Drawing.Size(84, 20)
        Me.FocusCatcherTextBox.TabIndex = 6
        '
        'ImageControl
        '
        Me.ImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageControl.Location = New System.Drawing.Point(0, 0)
        Me.ImageControl.Name = "ImageControl"
        Me.ImageControl.ShowTransparentRedactions = False
        Me.ImageControl.Size = New System.Drawing.Size(606, 596)
        Me.ImageControl.SolidRedactionBrush = New Atalasoft.Annotate.AnnotationBrush(System.Drawing.Color.Black)
        Me.ImageControl.TabIndex = 7
        Me.ImageControl.TransparentRedactionBrush = New Atalasoft.Annotate.AnnotationBrush(System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer)))
        '
        'NonValidatedPictureBox
        '
        Me.NonValidatedPictureBox.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.NonValidatedPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NonValidatedPictureBox.Image = My.Resources.Resources.ValidationRequired
        Me.NonValidatedPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.NonValidatedPictureBox.Name = "NonValidatedPictureBox"
        Me.NonValidatedPictureBox.Size = New System.Drawing.Size(606, 596)
        Me.NonValidatedPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.NonValidatedPictureBox.TabIndex = 15
        Me.NonValidatedPictureBox.TabStop = False
        Me.NonValidatedPictureBox.Visible = False
        '
        'tvThumbs
        '
        Me.tvThumbs.BackColor = System.Drawing.SystemColors.Window
        Me.tvThumbs.CaptionLines = 1
        Me.tvThumbs.ContextMenuStrip = Me.cmThumbs
        Me.tvThumbs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvThumbs.DragSelectionColor = System.Drawing.Color.Red
        Me.tvThumbs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tvThumbs.HighlightBackgroundColor = System.Drawing.SystemColors.Highlight
        Me.tvThumbs.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Me.tvThumbs.LoadErrorMessage = ""
        Me.tvThumbs.Location = New System.Drawing.Point(0, 0)
        Me.tvThumbs.Margins = New Atalasoft.Imaging.WinControls.Margin(4, 4, 4, 4)
        Me.tvThumbs.Name = "tvThumbs"
        Me.tvThumbs.SelectionRectangleBackColor = System.Drawing.Color.Transparent
        Me.tvThumbs.SelectionRectangleDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.tvThumbs.SelectionRectangleLineColor = System.Drawing.Color.Black
        Me.tvThumbs.Size = New System.Drawing.Size(96, 74)
        Me.tvThumbs.TabIndex = 1
        Me.tvThumbs.Text = "ThumbnailView1"
        Me.tvThumbs.ThumbnailBackground = Nothing
        Me.tvThumbs.ThumbnailOffset = New System.Drawing.Point(0, 0)
        Me.tvThumbs.ThumbnailSize = New System.Drawing.Size(80, 80)
        '
        'cmThumbs
        '
        Me.cmThumbs.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbbThumbInsertBefore, Me.tbbThumbInsertAfter, Me.tbbThumbReplace, Me.ToolStripSeparator4, Me.tbbThumbSetType, Me.ToolStripMenuItem1, Me.tbbThumbDelete})
        Me.cmThumbs.Name = "cmThumbs"
        Me.cmThumbs.Size = New System.Drawing.Size(150, 126)
        '
        'tbbThumbInsertBefore
        '
        Me.tbbThumbInsertBefore.Name = "tbbThumbInsertBefore"
        Me.tbbThumbInsertBefore.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbInsertBefore.Text = "Insert Before..."
        '
        'tbbThumbInsertAfter
        '
        Me.tbbThumbInsertAfter.Name = "tbbThumbInsertAfter"
        Me.tbbThumbInsertAfter.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbInsertAfter.Text = "Insert After..."
        '
        'tbbThumbReplace
        '
        Me.tbbThumbReplace.Name = "tbbThumbReplace"
        Me.tbbThumbReplace.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbReplace.Text = "Replace..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(146, 6)
        '
        'tbbThumbSetType
        '
        Me.tbbThumbSetType.Name = "tbbThumbSetType"
        Me.tbbThumbSetType.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbSetType.Text = "Image Type"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(146, 6)
        '
        'tbbThumbDelete
        '
        Me.tbbThumbDelete.Name = "tbbThumbDelete"
        Me.tbbThumbDelete.Size = New System.Drawing.Size(149, 22)
        Me.tbbThumbDelete.Text = "Delete Page"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnMoveImageDown)
        Me.Panel1.Controls.Add(Me.btnMoveImageUp)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(96, 26)
        Me.Panel1.TabIndex = 2
        '
        'btnMoveImageDown
        '
        Me.btnMoveImageDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveImageDown.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnMoveImageDown.Image = CType(resources.GetObject("btnMoveImageDown.Image"), System.Drawing.Image)
        Me.btnMoveImageDown.Location = New System.Drawing.Point(67, 3)
        Me.btnMoveImageDown.Name = "btnMoveImageDown"
        Me.btnMoveImageDown.Size = New System.Drawing.Size(26, 20)
        Me.btnMoveImageDown.TabIndex = 7
        '
        'btnMoveImageUp
        '
        Me.btnMoveImageUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveImageUp.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.btnMoveImageUp.Image = CType(resources.GetObject("btnMoveImageUp.Image"), System.Drawing.Image)
        Me.btnMoveImageUp.Location = New System.Drawing.Point(42, 3)
        Me.btnMoveImageUp.Name = "btnMoveImageUp"
        Me.btnMoveImageUp.Size = New System.Drawing.Size(26, 20)
        Me.btnMoveImageUp.TabIndex = 6
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.mnuDocument, Me.tbbUnlock, Me.tbbSave, Me.tbbSaveAndNew, Me.tbbCancel, Me.tbbChangeDepartment, Me.tbbCopyFields, Me.tbbDeleteDoc, Me.tbbScanMenu, Me.tbbViewDetails, Me.tbbPrint, Me.tbbEmail, Me.tbbLabels, Me.tbbScan, Me.mnuDirectIndexing, Me.tbbShowAnnotations, Me.tbbDIIncrementDocNum, Me.tbbDIRememberRecDate, Me.tbbThumbnails, Me.tbbSaveAndNext, Me.tbbNavFirst, Me.tbbNavPrev, Me.cboNavType, Me.tbbNavNext, Me.tbbNavLast, Me.mnuReports, Me.tbbPT55Report, Me.blLabels, Me.tbbDetachViewer, Me.FlagForDeletionBarButton, Me.RestartIDocSyncBarButton, Me.PreviewIntegrationBarButton, Me.BarButtonItemActions, Me.mnuView, Me.tbbSetDefaultZoom})
        Me.BarManager1.MainMenu = Me.Bar1
        Me.BarManager1.MaxItemId = 40
        Me.BarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.RepositoryItemTextEdit1})
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.mnuView), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDocument), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuReports)})
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 1"
        '
        'mnuView
        '
        Me.mnuView.Caption = "&View"
        Me.mnuView.Id = 37
        Me.mnuView.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbSetDefaultZoom, True)})
        Me.mnuView.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuView.Name = "mnuView"
        '
        'tbbSetDefaultZoom
        '
        Me.tbbSetDefaultZoom.Caption = "Save Default Zoom"
        Me.tbbSetDefaultZoom.Id = 38
        Me.tbbSetDefaultZoom.MergeOrder = 900
        Me.tbbSetDefaultZoom.Name = "tbbSetDefaultZoom"
        '
        'mnuDocument
        '
        Me.mnuDocument.Caption = "&Document"
        Me.mnuDocument.Id = 1
        Me.mnuDocument.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbChangeDepartment), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbCopyFields), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbDeleteDoc), New DevExpress.XtraBars.LinkPersistInfo(Me.FlagForDeletionBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.RestartIDocSyncBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbScanMenu), New DevExpress.XtraBars.LinkPersistInfo(Me.PreviewIntegrationBarButton), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbViewDetails, True), New DevExpress.XtraBars.LinkPersistInfo(Me.mnuDirectIndexing, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbShowAnnotations)})
        Me.mnuDocument.MergeOrder = 500
        Me.mnuDocument.Name = "mnuDocument"
        '
        'tbbChangeDepartment
        '
        Me.tbbChangeDepartment.Caption = "Change Department..."
        Me.tbbChangeDepartment.Id = 6
        Me.tbbChangeDepartment.Name = "tbbChangeDepartment"
        '
        'tbbCopyFields
        '
        Me.tbbCopyFields.Caption = "Copy Fields..."
        Me.tbbCopyFields.Glyph = CType(resources.GetObject("tbbCopyFields.Glyph"), System.Drawing.Image)
        Me.tbbCopyFields.Id = 7
        Me.tbbCopyFields.Name = "tbbCopyFields"
        '
        'tbbDeleteDoc
        '
        Me.tbbDeleteDoc.Caption = "Delete Document..."
        Me.tbbDeleteDoc.Glyph = CType(resources.GetObject("tbbDeleteDoc.Glyph"), System.Drawing.Image)
        Me.tbbDeleteDoc.Id = 8
        Me.tbbDeleteDoc.Name = "tbbDeleteDoc"
        '
        'FlagForDeletionBarButton
        '
        Me.FlagForDeletionBarButton.Caption = "Flag for iDoc Removal"
        Me.FlagForDeletionBarButton.Glyph = My.Resources.Resources.red_flag
        Me.FlagForDeletionBarButton.Id = 34
        Me.FlagForDeletionBarButton.Name = "FlagForDeletionBarButton"
        '
        'RestartIDocSyncBarButton
        '
        Me.RestartIDocSyncBarButton.Caption = "Flag to Restore to iDoc"
        Me.RestartIDocSyncBarButton.Glyph = My.Resources.Resources.small_flag_blue
        Me.RestartIDocSyncBarButton.Id = 35
        Me.RestartIDocSyncBarButton.Name = "RestartIDocSyncBarButton"
        Me.RestartIDocSyncBarButton.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'tbbScanMenu
        '
        Me.tbbScanMenu.Caption = "&Scan..."
        Me.tbbScanMenu.Glyph = CType(resources.GetObject("tbbScanMenu.Glyph"), System.Drawing.Image)
        Me.tbbScanMenu.Id = 9
        Me.tbbScanMenu.Name = "tbbScanMenu"
        '
        'PreviewIntegrationBarButton
        '
        Me.PreviewIntegrationBarButton.Caption = "Preview Integration XML"
        Me.PreviewIntegrationBarButton.Glyph = My.Resources.Resources.preview
        Me.PreviewIntegrationBarButton.Id = 36
        Me.PreviewIntegrationBarButton.Name = "PreviewIntegrationBarButton"
        '
        'tbbViewDetails
        '
        Me.tbbViewDetails.Caption = "View Details"
        Me.tbbViewDetails.Glyph = CType(resources.GetObject("tbbViewDetails.Glyph"), System.Drawing.Image)
        Me.tbbViewDetails.Id = 10
        Me.tbbViewDetails.Name = "tbbViewDetails"
        '
        'mnuDirectIndexing
        '
        Me.mnuDirectIndexing.Caption = "Direct Indexing"
        Me.mnuDirectIndexing.Id = 16
        Me.mnuDirectIndexing.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbDIIncrementDocNum), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbDIRememberRecDate)})
        Me.mnuDirectIndexing.Name = "mnuDirectIndexing"
        '
        'tbbDIIncrementDocNum
        '
        Me.tbbDIIncrementDocNum.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tbbDIIncrementDocNum.Caption = "Increment Document Number"
        Me.tbbDIIncrementDocNum.Id = 18
        Me.tbbDIIncrementDocNum.Name = "tbbDIIncrementDocNum"
        '
        'tbbDIRememberRecDate
        '
        Me.tbbDIRememberRecDate.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tbbDIRememberRecDate.Caption = "Remember Record Date"
        Me.tbbDIRememberRecDate.Id = 19
        Me.tbbDIRememberRecDate.Name = "tbbDIRememberRecDate"
        '
        'tbbShowAnnotations
        '
        Me.tbbShowAnnotations.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tbbShowAnnotations.Caption = "Show Annotations"
        Me.tbbShowAnnotations.Id = 17
        Me.tbbShowAnnotations.Name = "tbbShowAnnotations"
        '
        'mnuReports
        '
        Me.mnuReports.Caption = "Rep&orts"
        Me.mnuReports.Id = 28
        Me.mnuReports.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tbbPT55Report)})
        Me.mnuReports.MergeType = DevExpress.XtraBars.BarMenuMerge.MergeItems
        Me.mnuReports.Name = "mnuReports"
        '
        'tbbPT55Report
        '
        Me.tbbPT55Report.Caption = "PT-55 Report..."
        Me.tbbPT55Report.Id = 29
        Me.tbbPT55Report.MergeOrder = 900
        Me.tbbPT55Report.MergeType = DevExpress.XtraBars.BarMenuMerge.Replace
        Me.tbbPT55Report.Name = "tbbPT55Report"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 2"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 1
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbUnlock, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbSave, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbSaveAndNew, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbSaveAndNext, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbCancel, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbPrint, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbEmail, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbLabels), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemActions, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbScan, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbThumbnails, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbDetachViewer, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNavFirst, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNavPrev), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.Width, Me.cboNavType, "", False, True, True, 98), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNavNext), New DevExpress.XtraBars.LinkPersistInfo(Me.tbbNavLast)})
        Me.Bar2.Text = "Custom 2"
        '
        'tbbUnlock
        '
        Me.tbbUnlock.Caption = "Unlock"
        Me.tbbUnlock.Glyph = CType(resources.GetObject("tbbUnlock.Glyph"), System.Drawing.Image)
        Me.tbbUnlock.Id = 2
        Me.tbbUnlock.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U)
        Me.tbbUnlock.MergeOrder = 10
        Me.tbbUnlock.Name = "tbbUnlock"
        '
        'tbbSave
        '
        Me.tbbSave.Caption = "Save"
        Me.tbbSave.Glyph = CType(resources.GetObject("tbbSave.Glyph"), System.Drawing.Image)
        Me.tbbSave.Id = 3
        Me.tbbSave.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S)
        Me.tbbSave.MergeOrder = 20
        Me.tbbSave.Name = "tbbSave"
        '
        'tbbSaveAndNew
        '
        Me.tbbSaveAndNew.Caption = "Save && New"
        Me.tbbSaveAndNew.Glyph = CType(resources.GetObject("tbbSaveAndNew.Glyph"), System.Drawing.Image)
        Me.tbbSaveAndNew.Id = 4
        Me.tbbSaveAndNew.MergeOrder = 30
        Me.tbbSaveAndNew.Name = "tbbSaveAndNew"
        '
        'tbbSaveAndNext
        '
        Me.tbbSaveAndNext.Caption = "Save && Next"
        Me.tbbSaveAndNext.Glyph = CType(resources.GetObject("tbbSaveAndNext.Glyph"), System.Drawing.Image)
        Me.tbbSaveAndNext.Id = 22
        Me.tbbSaveAndNext.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E)
        Me.tbbSaveAndNext.MergeOrder = 35
        Me.tbbSaveAndNext.Name = "tbbSaveAndNext"
        '
        'tbbCancel
        '
        Me.tbbCancel.Caption = "Cancel"
        Me.tbbCancel.Id = 5
        Me.tbbCancel.MergeOrder = 40
        Me.tbbCancel.Name = "tbbCancel"
        '
        'tbbPrint
        '
        Me.tbbPrint.Caption = "Print"
        Me.tbbPrint.Glyph = CType(resources.GetObject("tbbPrint.Glyph"), System.Drawing.Image)
        Me.tbbPrint.Hint = "Print"
        Me.tbbPrint.Id = 12
        Me.tbbPrint.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P)
        Me.tbbPrint.MergeOrder = 50
        Me.tbbPrint.Name = "tbbPrint"
        '
        'tbbEmail
        '
        Me.tbbEmail.Caption = "Email"
        Me.tbbEmail.Glyph = CType(resources.GetObject("tbbEmail.Glyph"), System.Drawing.Image)
        Me.tbbEmail.Id = 13
        Me.tbbEmail.MergeOrder = 70
        Me.tbbEmail.Name = "tbbEmail"
        '
        'tbbLabels
        '
        Me.tbbLabels.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.tbbLabels.Caption = "Labels"
        Me.tbbLabels.DropDownControl = Me.popLabels
        Me.tbbLabels.Glyph = CType(resources.GetObject("tbbLabels.Glyph"), System.Drawing.Image)
        Me.tbbLabels.Hint = "Labels"
        Me.tbbLabels.Id = 14
        Me.tbbLabels.MergeOrder = 80
        Me.tbbLabels.Name = "tbbLabels"
        '
        'popLabels
        '
        Me.popLabels.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.blLabels)})
        Me.popLabels.Manager = Me.BarManager1
        Me.popLabels.Name = "popLabels"
        '
        'blLabels
        '
        Me.blLabels.Caption = "Labels"
        Me.blLabels.Id = 31
        Me.blLabels.Name = "blLabels"
        '
        'BarButtonItemActions
        '
        Me.BarButtonItemActions.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.BarButtonItemActions.Caption = "Actions"
        Me.BarButtonItemActions.DropDownControl = Me.PopupMenuActions
        Me.BarButtonItemActions.Glyph = My.Resources.Resources.menu_blue_16x16
        Me.BarButtonItemActions.Id = 39
    End Sub

End Class
End Namespace
