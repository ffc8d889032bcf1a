Namespace BrateNo.Forms.Customers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomersList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomersList))
        Me.GridControlCustomers = New DevExpress.XtraGrid.GridControl()
        Me.GridViewCustomers = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnCommands = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAddress1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAddress2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnCity = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnState = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnZip = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnPhone = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnEmail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnCustomerType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAddCustomer = New System.Windows.Forms.Button()
        Me.CheckBoxIncludeInactive = New System.Windows.Forms.CheckBox()
        Me.ButtonManageGroups = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxGroups = New System.Windows.Forms.ComboBox()
        Me.PanelGridSettings = New System.Windows.Forms.Panel()
        Me.ToolStripGridSettings = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButtonSettings = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SaveGridViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreGridViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.GridControlCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCustomers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelGridSettings.SuspendLayout()
        Me.ToolStripGridSettings.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridControlCustomers
        '
        Me.GridControlCustomers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlCustomers.Location = New System.Drawing.Point(12, 41)
        Me.GridControlCustomers.MainView = Me.GridViewCustomers
        Me.GridControlCustomers.Name = "GridControlCustomers"
        Me.GridControlCustomers.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControls})
        Me.GridControlCustomers.Size = New System.Drawing.Size(979, 363)
        Me.GridControlCustomers.TabIndex = 0
        Me.GridControlCustomers.TabStop = False
        Me.GridControlCustomers.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewCustomers})
        '
        'GridViewCustomers
        '
        Me.GridViewCustomers.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnCommands, Me.GridColumnName, Me.GridColumnAddress1, Me.GridColumnAddress2, Me.GridColumnCity, Me.GridColumnState, Me.GridColumnZip, Me.GridColumnPhone, Me.GridColumnEmail, Me.GridColumnCustomerType, Me.GridColumnActive})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Name = "FormatInactiveRows"
        FormatConditionRuleExpression1.Appearance.ForeColor = System.Drawing.Color.Silver
        FormatConditionRuleExpression1.Appearance.Options.UseForeColor = True
        FormatConditionRuleExpression1.Expression = "[IsActive] = False"
        GridFormatRule1.Rule = FormatConditionRuleExpression1
        Me.GridViewCustomers.FormatRules.Add(GridFormatRule1)
        Me.GridViewCustomers.GridControl = Me.GridControlCustomers
        Me.GridViewCustomers.Name = "GridViewCustomers"
        Me.GridViewCustomers.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewCustomers.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewCustomers.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewCustomers.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewCustomers.OptionsFind.AlwaysVisible = True
        Me.GridViewCustomers.OptionsFind.FindDelay = 500
        Me.GridViewCustomers.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewCustomers.OptionsFind.ShowCloseButton = False
        Me.GridViewCustomers.OptionsFind.ShowFindButton = False
        Me.GridViewCustomers.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewCustomers.OptionsView.ColumnAutoWidth = False
        Me.GridViewCustomers.OptionsView.ShowAutoFilterRow = True
        Me.GridViewCustomers.OptionsView.ShowDetailButtons = False
        Me.GridViewCustomers.OptionsView.ShowGroupPanel = False
        Me.GridViewCustomers.OptionsView.ShowIndicator = False
        '
        'GridColumnCommands
        '
        Me.GridColumnCommands.Caption = "GridColumn1"
        Me.GridColumnCommands.ColumnEdit = Me.RepositoryItemButtonEditControls
        Me.GridColumnCommands.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridColumnCommands.MaxWidth = 47
        Me.GridColumnCommands.MinWidth = 47
        Me.GridColumnCommands.Name = "GridColumnCommands"
        Me.GridColumnCommands.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnCommands.OptionsColumn.AllowSize = False
        Me.GridColumnCommands.OptionsColumn.FixedWidth = True
        Me.GridColumnCommands.OptionsColumn.ShowCaption = False
        Me.GridColumnCommands.OptionsColumn.TabStop = False
        Me.GridColumnCommands.OptionsFilter.AllowFilter = False
        Me.GridColumnCommands.Visible = True
        Me.GridColumnCommands.VisibleIndex = 0
        Me.GridColumnCommands.Width = 47
        '
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridColumnName
        '
        Me.GridColumnName.Caption = "Name"
        Me.GridColumnName.FieldName = "Name"
        Me.GridColumnName.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
        Me.GridColumnName.MinWidth = 70
        Me.GridColumnName.Name = "GridColumnName"
        Me.GridColumnName.OptionsColumn.AllowEdit = False
        Me.GridColumnName.OptionsColumn.TabStop = False
        Me.GridColumnName.OptionsFilter.AllowFilter = False
        Me.GridColumnName.Visible = True
        Me.GridColumnName.VisibleIndex = 1
        Me.GridColumnName.Width = 99
        '
        'GridColumnAddress1
        '
        Me.GridColumnAddress1.Caption = "Address 1"
        Me.GridColumnAddress1.FieldName = "AddressLine1"
        Me.GridColumnAddress1.Name = "GridColumnAddress1"
        Me.GridColumnAddress1.OptionsColumn.AllowEdit = False
        Me.GridColumnAddress1.OptionsColumn.TabStop = False
        Me.GridColumnAddress1.OptionsFilter.AllowFilter = False
        Me.GridColumnAddress1.Visible = True
        Me.GridColumnAddress1.VisibleIndex = 2
        '
        'GridColumnAddress2
        '
        Me.GridColumnAddress2.Caption = "Address 2"
        Me.GridColumnAddress2.FieldName = "AddressLine2"
        Me.GridColumnAddress2.Name = "GridColumnAddress2"
        Me.GridColumnAddress2.OptionsColumn.AllowEdit = False
        Me.GridColumnAddress2.OptionsColumn.TabStop = False
        Me.GridColumnAddress2.OptionsFilter.AllowFilter = False
        Me.GridColumnAddress2.Visible = True
        Me.GridColumnAddress2.VisibleIndex = 3
        Me.GridColumnAddress2.Width = 115
        '
        'GridColumnCity
        '
        Me.GridColumnCity.Caption = "City"
        Me.GridColumnCity.FieldName = "City"
        Me.GridColumnCity.Name = "GridColumnCity"
        Me.GridColumnCity.OptionsColumn.AllowEdit = False
        Me.GridColumnCity.OptionsColumn.TabStop = False
        Me.GridColumnCity.OptionsFilter.AllowFilter = False
        Me.GridColumnCity.Visible = True
        Me.GridColumnCity.VisibleIndex = 4
        Me.GridColumnCity.Width = 113
        '
        'GridColumnState
        '
        Me.GridColumnState.Caption = "State"
        Me.GridColumnState.FieldName = "State"
        Me.GridColumnState.Name = "GridColumnState"
        Me.GridColumnState.OptionsColumn.AllowEdit = False
        Me.GridColumnState.OptionsColumn.TabStop = False
        Me.GridColumnState.OptionsFilter.AllowFilter = False
        Me.GridColumnState.Visible = True
        Me.GridColumnState.VisibleIndex = 5
        Me.GridColumnState.Width = 91
        '
        'GridColumnZip
        '
        Me.GridColumnZip.Caption = "Zip"
        Me.GridColumnZip.FieldName = "Zip"
        Me.GridColumnZip.Name = "GridColumnZip"
        Me.GridColumnZip.OptionsColumn.AllowEdit = False
        Me.GridColumnZip.OptionsColumn.TabStop = False
        Me.GridColumnZip.OptionsFilter.AllowFilter = False
        Me.GridColumnZip.Visible = True
        Me.GridColumnZip.VisibleIndex = 6
        Me.GridColumnZip.Width = 98
        '
        'GridColumnPhone
        '
        Me.GridColumnPhone.Caption = "Phone"
        Me.GridColumnPhone.FieldName = "Phone"
        Me.GridColumnPhone.Name = "GridColumnPhone"
        Me.GridColumnPhone.OptionsColumn.AllowEdit = False
        Me.GridColumnPhone.OptionsFilter.AllowFilter = False
        Me.GridColumnPhone.Visible = True
        Me.GridColumnPhone.VisibleIndex = 7
        '
        'GridColumnEmail
        '
        Me.GridColumnEmail.Caption = "Email"
        Me.GridColumnEmail.FieldName = "EMail"
        Me.GridColumnEmail.Name = "GridColumnEmail"
        Me.GridColumnEmail.OptionsColumn.AllowEdit = False
        Me.GridColumnEmail.OptionsFilter.AllowFilter = False
        Me.GridColumnEmail.Visible = True
        Me.GridColumnEmail.VisibleIndex = 8
        '
        'GridColumnCustomerType
        '
        Me.GridColumnCustomerType.Caption = "Type"
        Me.GridColumnCustomerType.FieldName = "CustomerType"
        Me.GridColumnCustomerType.Name = "GridColumnCustomerType"
        Me.GridColumnCustomerType.OptionsColumn.AllowEdit = False
        Me.GridColumnCustomerType.OptionsFilter.AllowFilter = False
        Me.GridColumnCustomerType.Visible = True
        Me.GridColumnCustomerType.VisibleIndex = 9
        '
        'GridColumnActive
        '
        Me.GridColumnActive.Caption = "Active"
        Me.GridColumnActive.FieldName = "IsActive"
        Me.GridColumnActive.Name = "GridColumnActive"
        Me.GridColumnActive.OptionsColumn.AllowEdit = False
        Me.GridColumnActive.OptionsFilter.AllowFilter = False
        Me.GridColumnActive.Visible = True
        Me.GridColumnActive.VisibleIndex = 10
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Location = New System.Drawing.Point(916, 436)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAddCustomer
        '
        Me.ButtonAddCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddCustomer.Image = My.Resources.Resources.AddPlus
        Me.ButtonAddCustomer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddCustomer.Location = New System.Drawing.Point(12, 436)
        Me.ButtonAddCustomer.Name = "ButtonAddCustomer"
        Me.ButtonAddCustomer.Size = New System.Drawing.Size(99, 23)
        Me.ButtonAddCustomer.TabIndex = 1
        Me.ButtonAddCustomer.Text = "Add Customer"
        Me.ButtonAddCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddCustomer.UseVisualStyleBackColor = True
        '
        'CheckBoxIncludeInactive
        '
        Me.CheckBoxIncludeInactive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxIncludeInactive.AutoSize = True
        Me.CheckBoxIncludeInactive.Location = New System.Drawing.Point(12, 411)
        Me.CheckBoxIncludeInactive.Name = "CheckBoxIncludeInactive"
        Me.CheckBoxIncludeInactive.Size = New System.Drawing.Size(154, 17)
        Me.CheckBoxIncludeInactive.TabIndex = 4
        Me.CheckBoxIncludeInactive.Text = "Include Inactive Customers"
        Me.CheckBoxIncludeInactive.UseVisualStyleBackColor = True
        '
        'ButtonManageGroups
        '
        Me.ButtonManageGroups.Location = New System.Drawing.Point(291, 11)
        Me.ButtonManageGroups.Name = "ButtonManageGroups"
        Me.ButtonManageGroups.Size = New System.Drawing.Size(94, 23)
        Me.ButtonManageGroups.TabIndex = 11
        Me.ButtonManageGroups.Text = "Manage Groups"
        Me.ButtonManageGroups.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Filter by Group:"
        '
        'ComboBoxGroups
        '
        Me.ComboBoxGroups.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBoxGroups.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBoxGroups.DisplayMember = "Name"
        Me.ComboBoxGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGroups.FormattingEnabled = True
        Me.ComboBoxGroups.Location = New System.Drawing.Point(96, 12)
        Me.ComboBoxGroups.Name = "ComboBoxGroups"
        Me.ComboBoxGroups.Size = New System.Drawing.Size(192, 21)
        Me.ComboBoxGroups.TabIndex = 9
        Me.ComboBoxGroups.ValueMember = "GroupID"
        '
        'PanelGridSettings
        '
        Me.PanelGridSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelGridSettings.Controls.Add(Me.ToolStripGridSettings)
        Me.PanelGridSettings.Location = New System.Drawing.Point(905, 15)
        Me.PanelGridSettings.Name = "PanelGridSettings"
        Me.PanelGridSettings.Size = New System.Drawing.Size(85, 22)
        Me.PanelGridSettings.TabIndex = 12
        '
        'ToolStripGridSettings
        '
        Me.ToolStripGridSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripGridSettings.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripGridSettings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButtonSettings})
        Me.ToolStripGridSettings.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripGridSettings.MaximumSize = New System.Drawing.Size(110, 0)
        Me.ToolStripGridSettings.Name = "ToolStripGridSettings"
        Me.ToolStripGridSettings.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripGridSettings.Size = New System.Drawing.Size(85, 22)
        Me.ToolStripGridSettings.TabIndex = 0
        Me.ToolStripGridSettings.Text = "ToolStrip1"
        '
        'ToolStripDropDownButtonSettings
        '
        Me.ToolStripDropDownButtonSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButtonSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveGridViewToolStripMenuItem, Me.RestoreGridViewToolStripMenuItem})
        Me.ToolStripDropDownButtonSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ToolStripDropDownButtonSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonSettings.Name = "ToolStripDropDownButtonSettings"
        Me.ToolStripDropDownButtonSettings.Size = New System.Drawing.Size(80, 19)
        Me.ToolStripDropDownButtonSettings.Text = "Grid Settings"
        '
        'SaveGridViewToolStripMenuItem
        '
        Me.SaveGridViewToolStripMenuItem.Name = "SaveGridViewToolStripMenuItem"
        Me.SaveGridViewToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SaveGridViewToolStripMenuItem.Text = "Save Grid View"
        '
        'RestoreGridViewToolStripMenuItem
        '
        Me.RestoreGridViewToolStripMenuItem.Name = "RestoreGridViewToolStripMenuItem"
        Me.RestoreGridViewToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.RestoreGridViewToolStripMenuItem.Text = "Restore Grid View"
        '
        'CustomersList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 467)
        Me.Controls.Add(Me.PanelGridSettings)
        Me.Controls.Add(Me.ButtonManageGroups)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBoxGroups)
        Me.Controls.Add(Me.CheckBoxIncludeInactive)
        Me.Controls.Add(Me.ButtonAddCustomer)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GridControlCustomers)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomersList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Customers"
        CType(Me.GridControlCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCustomers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelGridSettings.ResumeLayout(False)
        Me.PanelGridSettings.PerformLayout()
        Me.ToolStripGridSettings.ResumeLayout(False)
        Me.ToolStripGridSettings.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridControlCustomers As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewCustomers As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnZip As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnState As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnCity As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnCommands As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents GridColumnAddress2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAddress1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ButtonAddCustomer As System.Windows.Forms.Button
    Friend WithEvents CheckBoxIncludeInactive As System.Windows.Forms.CheckBox
    Friend WithEvents GridColumnCustomerType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonManageGroups As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxGroups As System.Windows.Forms.ComboBox
    Friend WithEvents GridColumnEmail As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnPhone As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelGridSettings As System.Windows.Forms.Panel
    Friend WithEvents ToolStripGridSettings As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButtonSettings As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SaveGridViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreGridViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
