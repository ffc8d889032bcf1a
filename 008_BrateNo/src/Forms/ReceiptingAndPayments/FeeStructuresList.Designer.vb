Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FeeStructuresList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression1 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim GridFormatRule2 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim FormatConditionRuleExpression2 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FeeStructuresList))
        Me.GridColumnIsActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControlFeeStructures = New DevExpress.XtraGrid.GridControl()
        Me.GridViewFeeStructures = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnCommands = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControlsFeeStructure = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnActiveFeeItemCount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnInactiveFeeItemCount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAddFeeStructure = New System.Windows.Forms.Button()
        Me.TabControlFeeMaintenance = New System.Windows.Forms.TabControl()
        Me.TabPageFeeStructures = New System.Windows.Forms.TabPage()
        Me.ButtonExportFeeStructures = New System.Windows.Forms.Button()
        Me.ButtonImportFeeStructures = New System.Windows.Forms.Button()
        Me.TabPageFeeInputs = New System.Windows.Forms.TabPage()
        Me.ButtonAddFeeInput = New System.Windows.Forms.Button()
        Me.GridControlFeeInputs = New DevExpress.XtraGrid.GridControl()
        Me.GridViewFeeInputs = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnControls = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControlsFeeInput = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnFeeInputName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnSortOrder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnInternalType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnPRIAName = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GridControlFeeStructures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFeeStructures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControlsFeeStructure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlFeeMaintenance.SuspendLayout()
        Me.TabPageFeeStructures.SuspendLayout()
        Me.TabPageFeeInputs.SuspendLayout()
        CType(Me.GridControlFeeInputs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFeeInputs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControlsFeeInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridColumnIsActive
        '
        Me.GridColumnIsActive.Caption = "Active"
        Me.GridColumnIsActive.FieldName = "IsActive"
        Me.GridColumnIsActive.Name = "GridColumnIsActive"
        Me.GridColumnIsActive.OptionsColumn.AllowEdit = False
        Me.GridColumnIsActive.OptionsColumn.TabStop = False
        Me.GridColumnIsActive.Visible = True
        Me.GridColumnIsActive.VisibleIndex = 2
        Me.GridColumnIsActive.Width = 115
        '
        'GridControlFeeStructures
        '
        Me.GridControlFeeStructures.Location = New System.Drawing.Point(6, 6)
        Me.GridControlFeeStructures.MainView = Me.GridViewFeeStructures
        Me.GridControlFeeStructures.Name = "GridControlFeeStructures"
        Me.GridControlFeeStructures.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControlsFeeStructure})
        Me.GridControlFeeStructures.Size = New System.Drawing.Size(580, 222)
        Me.GridControlFeeStructures.TabIndex = 0
        Me.GridControlFeeStructures.TabStop = False
        Me.GridControlFeeStructures.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewFeeStructures})
        '
        'GridViewFeeStructures
        '
        Me.GridViewFeeStructures.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnCommands, Me.GridColumnName, Me.GridColumnIsActive, Me.GridColumnActiveFeeItemCount, Me.GridColumnInactiveFeeItemCount})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.GridColumnIsActive
        GridFormatRule1.Name = "FormatInactive"
        FormatConditionRuleExpression1.Appearance.ForeColor = System.Drawing.Color.Silver
        FormatConditionRuleExpression1.Appearance.Options.UseForeColor = True
        FormatConditionRuleExpression1.Expression = "[IsActive] = False"
        GridFormatRule1.Rule = FormatConditionRuleExpression1
        Me.GridViewFeeStructures.FormatRules.Add(GridFormatRule1)
        Me.GridViewFeeStructures.GridControl = Me.GridControlFeeStructures
        Me.GridViewFeeStructures.Name = "GridViewFeeStructures"
        Me.GridViewFeeStructures.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewFeeStructures.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewFeeStructures.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewFeeStructures.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewFeeStructures.OptionsFind.AlwaysVisible = True
        Me.GridViewFeeStructures.OptionsFind.FindDelay = 500
        Me.GridViewFeeStructures.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewFeeStructures.OptionsFind.ShowCloseButton = False
        Me.GridViewFeeStructures.OptionsFind.ShowFindButton = False
        Me.GridViewFeeStructures.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewFeeStructures.OptionsSelection.MultiSelect = True
        Me.GridViewFeeStructures.OptionsView.ShowDetailButtons = False
        Me.GridViewFeeStructures.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewFeeStructures.OptionsView.ShowGroupPanel = False
        Me.GridViewFeeStructures.OptionsView.ShowIndicator = False
        '
        'GridColumnCommands
        '
        Me.GridColumnCommands.Caption = "GridColumn1"
        Me.GridColumnCommands.ColumnEdit = Me.RepositoryItemButtonEditControlsFeeStructure
        Me.GridColumnCommands.MaxWidth = 47
        Me.GridColumnCommands.MinWidth = 47
        Me.GridColumnCommands.Name = "GridColumnCommands"
        Me.GridColumnCommands.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnCommands.OptionsColumn.AllowSize = False
        Me.GridColumnCommands.OptionsColumn.FixedWidth = True
        Me.GridColumnCommands.OptionsColumn.ShowCaption = False
        Me.GridColumnCommands.OptionsColumn.TabStop = False
        Me.GridColumnCommands.Visible = True
        Me.GridColumnCommands.VisibleIndex = 0
        Me.GridColumnCommands.Width = 47
        '
        'RepositoryItemButtonEditControlsFeeStructure
        '
        Me.RepositoryItemButtonEditControlsFeeStructure.AutoHeight = False
        Me.RepositoryItemButtonEditControlsFeeStructure.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControlsFeeStructure.Name = "RepositoryItemButtonEditControlsFeeStructure"
        Me.RepositoryItemButtonEditControlsFeeStructure.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumnName
        '
        Me.GridColumnName.Caption = "Name"
        Me.GridColumnName.FieldName = "Name"
        Me.GridColumnName.MinWidth = 70
        Me.GridColumnName.Name = "GridColumnName"
        Me.GridColumnName.OptionsColumn.AllowEdit = False
        Me.GridColumnName.OptionsColumn.TabStop = False
        Me.GridColumnName.Visible = True
        Me.GridColumnName.VisibleIndex = 1
        Me.GridColumnName.Width = 210
        '
        'GridColumnActiveFeeItemCount
        '
        Me.GridColumnActiveFeeItemCount.Caption = "Active Fee Items"
        Me.GridColumnActiveFeeItemCount.FieldName = "ActiveFeeItemCount"
        Me.GridColumnActiveFeeItemCount.Name = "GridColumnActiveFeeItemCount"
        Me.GridColumnActiveFeeItemCount.OptionsColumn.AllowEdit = False
        Me.GridColumnActiveFeeItemCount.Visible = True
        Me.GridColumnActiveFeeItemCount.VisibleIndex = 3
        '
        'GridColumnInactiveFeeItemCount
        '
        Me.GridColumnInactiveFeeItemCount.Caption = "Inactive Fee Items"
        Me.GridColumnInactiveFeeItemCount.FieldName = "InactiveFeeItemCount"
        Me.GridColumnInactiveFeeItemCount.Name = "GridColumnInactiveFeeItemCount"
        Me.GridColumnInactiveFeeItemCount.OptionsColumn.AllowEdit = False
        Me.GridColumnInactiveFeeItemCount.Visible = True
        Me.GridColumnInactiveFeeItemCount.VisibleIndex = 4
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Location = New System.Drawing.Point(534, 316)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAddFeeStructure
        '
        Me.ButtonAddFeeStructure.Image = Global.My.Resources.Resources.AddPlus
        Me.ButtonAddFeeStructure.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddFeeStructure.Location = New System.Drawing.Point(6, 237)
        Me.ButtonAddFeeStructure.Name = "ButtonAddFeeStructure"
        Me.ButtonAddFeeStructure.Size = New System.Drawing.Size(118, 23)
        Me.ButtonAddFeeStructure.TabIndex = 1
        Me.ButtonAddFeeStructure.Text = "Add Fee Structure"
        Me.ButtonAddFeeStructure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddFeeStructure.UseVisualStyleBackColor = True
        '
        'TabControlFeeMaintenance
        '
        Me.TabControlFeeMaintenance.Controls.Add(Me.TabPageFeeStructures)
        Me.TabControlFeeMaintenance.Controls.Add(Me.TabPageFeeInputs)
        Me.TabControlFeeMaintenance.Location = New System.Drawing.Point(13, 13)
        Me.TabControlFeeMaintenance.Name = "TabControlFeeMaintenance"
        Me.TabControlFeeMaintenance.SelectedIndex = 0
        Me.TabControlFeeMaintenance.Size = New System.Drawing.Size(600, 297)
        Me.TabControlFeeMaintenance.TabIndex = 4
        '
        'TabPageFeeStructures
        '
        Me.TabPageFeeStructures.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageFeeStructures.Controls.Add(Me.ButtonExportFeeStructures)
        Me.TabPageFeeStructures.Controls.Add(Me.ButtonImportFeeStructures)
        Me.TabPageFeeStructures.Controls.Add(Me.GridControlFeeStructures)
        Me.TabPageFeeStructures.Controls.Add(Me.ButtonAddFeeStructure)
        Me.TabPageFeeStructures.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFeeStructures.Name = "TabPageFeeStructures"
        Me.TabPageFeeStructures.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFeeStructures.Size = New System.Drawing.Size(592, 271)
        Me.TabPageFeeStructures.TabIndex = 0
        Me.TabPageFeeStructures.Text = "Structures"
        '
        'ButtonExportFeeStructures
        '
        Me.ButtonExportFeeStructures.Enabled = False
        Me.ButtonExportFeeStructures.Image = Global.My.Resources.Resources.export
        Me.ButtonExportFeeStructures.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonExportFeeStructures.Location = New System.Drawing.Point(518, 234)
        Me.ButtonExportFeeStructures.Name = "ButtonExportFeeStructures"
        Me.ButtonExportFeeStructures.Size = New System.Drawing.Size(68, 23)
        Me.ButtonExportFeeStructures.TabIndex = 3
        Me.ButtonExportFeeStructures.Text = "Export"
        Me.ButtonExportFeeStructures.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonExportFeeStructures.UseVisualStyleBackColor = True
        '
        'ButtonImportFeeStructures
        '
        Me.ButtonImportFeeStructures.Image = Global.My.Resources.Resources.Import
        Me.ButtonImportFeeStructures.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonImportFeeStructures.Location = New System.Drawing.Point(444, 234)
        Me.ButtonImportFeeStructures.Name = "ButtonImportFeeStructures"
        Me.ButtonImportFeeStructures.Size = New System.Drawing.Size(68, 23)
        Me.ButtonImportFeeStructures.TabIndex = 2
        Me.ButtonImportFeeStructures.Text = "Import"
        Me.ButtonImportFeeStructures.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonImportFeeStructures.UseVisualStyleBackColor = True
        '
        'TabPageFeeInputs
        '
        Me.TabPageFeeInputs.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageFeeInputs.Controls.Add(Me.ButtonAddFeeInput)
        Me.TabPageFeeInputs.Controls.Add(Me.GridControlFeeInputs)
        Me.TabPageFeeInputs.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFeeInputs.Name = "TabPageFeeInputs"
        Me.TabPageFeeInputs.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFeeInputs.Size = New System.Drawing.Size(592, 271)
        Me.TabPageFeeInputs.TabIndex = 1
        Me.TabPageFeeInputs.Text = "Inputs"
        '
        'ButtonAddFeeInput
        '
        Me.ButtonAddFeeInput.Image = Global.My.Resources.Resources.AddPlus
        Me.ButtonAddFeeInput.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddFeeInput.Location = New System.Drawing.Point(6, 237)
        Me.ButtonAddFeeInput.Name = "ButtonAddFeeInput"
        Me.ButtonAddFeeInput.Size = New System.Drawing.Size(99, 23)
        Me.ButtonAddFeeInput.TabIndex = 2
        Me.ButtonAddFeeInput.Text = "Add Fee Input"
        Me.ButtonAddFeeInput.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddFeeInput.UseVisualStyleBackColor = True
        '
        'GridControlFeeInputs
        '
        Me.GridControlFeeInputs.Location = New System.Drawing.Point(6, 6)
        Me.GridControlFeeInputs.MainView = Me.GridViewFeeInputs
        Me.GridControlFeeInputs.Name = "GridControlFeeInputs"
        Me.GridControlFeeInputs.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControlsFeeInput})
        Me.GridControlFeeInputs.Size = New System.Drawing.Size(580, 222)
        Me.GridControlFeeInputs.TabIndex = 1
        Me.GridControlFeeInputs.TabStop = False
        Me.GridControlFeeInputs.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewFeeInputs})
        '
        'GridViewFeeInputs
        '
        Me.GridViewFeeInputs.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnControls, Me.GridColumnFeeInputName, Me.GridColumnCode, Me.GridColumnSortOrder, Me.GridColumnType, Me.GridColumnInternalType, Me.GridColumnPRIAName})
        GridFormatRule2.ApplyToRow = True
        GridFormatRule2.Name = "FormatInactive"
        FormatConditionRuleExpression2.Appearance.ForeColor = System.Drawing.Color.Silver
        FormatConditionRuleExpression2.Appearance.Options.UseForeColor = True
        FormatConditionRuleExpression2.Expression = "[IsActive] = False"
        GridFormatRule2.Rule = FormatConditionRuleExpression2
        Me.GridViewFeeInputs.FormatRules.Add(GridFormatRule2)
        Me.GridViewFeeInputs.GridControl = Me.GridControlFeeInputs
        Me.GridViewFeeInputs.Name = "GridViewFeeInputs"
        Me.GridViewFeeInputs.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewFeeInputs.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewFeeInputs.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewFeeInputs.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewFeeInputs.OptionsFind.AlwaysVisible = True
        Me.GridViewFeeInputs.OptionsFind.FindDelay = 500
        Me.GridViewFeeInputs.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewFeeInputs.OptionsFind.ShowCloseButton = False
        Me.GridViewFeeInputs.OptionsFind.ShowFindButton = False
        Me.GridViewFeeInputs.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewFeeInputs.OptionsView.ColumnAutoWidth = False
        Me.GridViewFeeInputs.OptionsView.ShowDetailButtons = False
        Me.GridViewFeeInputs.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewFeeInputs.OptionsView.ShowGroupPanel = False
        Me.GridViewFeeInputs.OptionsView.ShowIndicator = False
        '
        'GridColumnControls
        '
        Me.GridColumnControls.Caption = "GridColumn1"
        Me.GridColumnControls.ColumnEdit = Me.RepositoryItemButtonEditControlsFeeInput
        Me.GridColumnControls.MaxWidth = 47
        Me.GridColumnControls.MinWidth = 47
        Me.GridColumnControls.Name = "GridColumnControls"
        Me.GridColumnControls.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnControls.OptionsColumn.AllowSize = False
        Me.GridColumnControls.OptionsColumn.FixedWidth = True
        Me.GridColumnControls.OptionsColumn.ShowCaption = False
        Me.GridColumnControls.OptionsColumn.TabStop = False
        Me.GridColumnControls.Visible = True
        Me.GridColumnControls.VisibleIndex = 0
        Me.GridColumnControls.Width = 47
        '
        'RepositoryItemButtonEditControlsFeeInput
        '
        Me.RepositoryItemButtonEditControlsFeeInput.AutoHeight = False
        Me.RepositoryItemButtonEditControlsFeeInput.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControlsFeeInput.Name = "RepositoryItemButtonEditControlsFeeInput"
        Me.RepositoryItemButtonEditControlsFeeInput.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumnFeeInputName
        '
        Me.GridColumnFeeInputName.Caption = "Name"
        Me.GridColumnFeeInputName.FieldName = "Name"
        Me.GridColumnFeeInputName.MinWidth = 70
        Me.GridColumnFeeInputName.Name = "GridColumnFeeInputName"
        Me.GridColumnFeeInputName.OptionsColumn.AllowEdit = False
        Me.GridColumnFeeInputName.OptionsColumn.TabStop = False
        Me.GridColumnFeeInputName.Visible = True
        Me.GridColumnFeeInputName.VisibleIndex = 1
        Me.GridColumnFeeInputName.Width = 210
        '
        'GridColumnCode
        '
        Me.GridColumnCode.Caption = "Code"
        Me.GridColumnCode.FieldName = "Code"
        Me.GridColumnCode.Name = "GridColumnCode"
        Me.GridColumnCode.OptionsColumn.AllowEdit = False
        Me.GridColumnCode.Visible = True
        Me.GridColumnCode.VisibleIndex = 2
        '
        'GridColumnSortOrder
        '
        Me.GridColumnSortOrder.Caption = "Sort"
        Me.GridColumnSortOrder.FieldName = "SortOrder"
        Me.GridColumnSortOrder.Name = "GridColumnSortOrder"
        Me.GridColumnSortOrder.OptionsColumn.AllowEdit = False
        Me.GridColumnSortOrder.Visible = True
        Me.GridColumnSortOrder.VisibleIndex = 3
        '
        'GridColumnType
        '
        Me.GridColumnType.Caption = "Type"
        Me.GridColumnType.FieldName = "Type"
        Me.GridColumnType.Name = "GridColumnType"
        Me.GridColumnType.OptionsColumn.AllowEdit = False
        Me.GridColumnType.Visible = True
        Me.GridColumnType.VisibleIndex = 4
        '
        'GridColumnInternalType
        '
        Me.GridColumnInternalType.Caption = "Internal Type"
        Me.GridColumnInternalType.FieldName = "InternalType"
        Me.GridColumnInternalType.Name = "GridColumnInternalType"
        Me.GridColumnInternalType.OptionsColumn.AllowEdit = False
        Me.GridColumnInternalType.Visible = True
        Me.GridColumnInternalType.VisibleIndex = 5
        '
        'GridColumnPRIAName
        '
        Me.GridColumnPRIAName.Caption = "PRIA Name"
        Me.GridColumnPRIAName.FieldName = "PRIAName"
        Me.GridColumnPRIAName.Name = "GridColumnPRIAName"
        Me.GridColumnPRIAName.OptionsColumn.AllowEdit = False
        Me.GridColumnPRIAName.Visible = True
        Me.GridColumnPRIAName.VisibleIndex = 6
        '
        'FeeStructuresList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 345)
        Me.Controls.Add(Me.TabControlFeeMaintenance)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FeeStructuresList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fee Structures & Inputs"
        CType(Me.GridControlFeeStructures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFeeStructures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControlsFeeStructure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlFeeMaintenance.ResumeLayout(False)
        Me.TabPageFeeStructures.ResumeLayout(False)
        Me.TabPageFeeInputs.ResumeLayout(False)
        CType(Me.GridControlFeeInputs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFeeInputs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControlsFeeInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControlFeeStructures As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewFeeStructures As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnCommands As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents GridColumnIsActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControlsFeeStructure As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ButtonAddFeeStructure As System.Windows.Forms.Button
    Friend WithEvents TabControlFeeMaintenance As System.Windows.Forms.TabControl
    Friend WithEvents TabPageFeeStructures As System.Windows.Forms.TabPage
    Friend WithEvents TabPageFeeInputs As System.Windows.Forms.TabPage
    Friend WithEvents GridControlFeeInputs As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewFeeInputs As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnControls As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControlsFeeInput As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumnFeeInputName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnSortOrder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnPRIAName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonAddFeeInput As System.Windows.Forms.Button
    Friend WithEvents ButtonExportFeeStructures As System.Windows.Forms.Button
    Friend WithEvents ButtonImportFeeStructures As System.Windows.Forms.Button
    Friend WithEvents GridColumnType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnInternalType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnActiveFeeItemCount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnInactiveFeeItemCount As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
