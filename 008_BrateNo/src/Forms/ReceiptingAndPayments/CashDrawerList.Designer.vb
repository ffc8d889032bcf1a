Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashDrawerList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CashDrawerList))
        Me.GridColumnIsActive = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridControlCashDrawers = New DevExpress.XtraGrid.GridControl()
        Me.GridViewCashDrawers = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnCommands = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnWorkstation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAddCashDrawer = New System.Windows.Forms.Button()
        Me.CheckBoxIncludeInactive = New System.Windows.Forms.CheckBox()
        CType(Me.GridControlCashDrawers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCashDrawers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GridColumnIsActive.VisibleIndex = 3
        Me.GridColumnIsActive.Width = 115
        '
        'GridControlCashDrawers
        '
        Me.GridControlCashDrawers.Location = New System.Drawing.Point(12, 15)
        Me.GridControlCashDrawers.MainView = Me.GridViewCashDrawers
        Me.GridControlCashDrawers.Name = "GridControlCashDrawers"
        Me.GridControlCashDrawers.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControls})
        Me.GridControlCashDrawers.Size = New System.Drawing.Size(417, 222)
        Me.GridControlCashDrawers.TabIndex = 0
        Me.GridControlCashDrawers.TabStop = False
        Me.GridControlCashDrawers.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewCashDrawers})
        '
        'GridViewCashDrawers
        '
        Me.GridViewCashDrawers.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnCommands, Me.GridColumnName, Me.GridColumnWorkstation, Me.GridColumnIsActive})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Column = Me.GridColumnIsActive
        GridFormatRule1.Name = "FormatInactive"
        FormatConditionRuleExpression1.Appearance.ForeColor = System.Drawing.Color.Silver
        FormatConditionRuleExpression1.Appearance.Options.UseForeColor = True
        FormatConditionRuleExpression1.Expression = "[IsActive] = False"
        GridFormatRule1.Rule = FormatConditionRuleExpression1
        Me.GridViewCashDrawers.FormatRules.Add(GridFormatRule1)
        Me.GridViewCashDrawers.GridControl = Me.GridControlCashDrawers
        Me.GridViewCashDrawers.Name = "GridViewCashDrawers"
        Me.GridViewCashDrawers.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewCashDrawers.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewCashDrawers.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewCashDrawers.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewCashDrawers.OptionsFind.AlwaysVisible = True
        Me.GridViewCashDrawers.OptionsFind.FindDelay = 500
        Me.GridViewCashDrawers.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewCashDrawers.OptionsFind.ShowCloseButton = False
        Me.GridViewCashDrawers.OptionsFind.ShowFindButton = False
        Me.GridViewCashDrawers.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewCashDrawers.OptionsView.ShowDetailButtons = False
        Me.GridViewCashDrawers.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewCashDrawers.OptionsView.ShowGroupPanel = False
        Me.GridViewCashDrawers.OptionsView.ShowIndicator = False
        '
        'GridColumnCommands
        '
        Me.GridColumnCommands.Caption = "GridColumn1"
        Me.GridColumnCommands.ColumnEdit = Me.RepositoryItemButtonEditControls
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
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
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
        Me.GridColumnName.Width = 174
        '
        'GridColumnWorkstation
        '
        Me.GridColumnWorkstation.Caption = "Workstation"
        Me.GridColumnWorkstation.FieldName = "Workstation"
        Me.GridColumnWorkstation.Name = "GridColumnWorkstation"
        Me.GridColumnWorkstation.OptionsColumn.AllowEdit = False
        Me.GridColumnWorkstation.OptionsColumn.TabStop = False
        Me.GridColumnWorkstation.Visible = True
        Me.GridColumnWorkstation.VisibleIndex = 2
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Location = New System.Drawing.Point(354, 269)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAddCashDrawer
        '
        Me.ButtonAddCashDrawer.Image = My.Resources.Resources.AddPlus
        Me.ButtonAddCashDrawer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddCashDrawer.Location = New System.Drawing.Point(12, 269)
        Me.ButtonAddCashDrawer.Name = "ButtonAddCashDrawer"
        Me.ButtonAddCashDrawer.Size = New System.Drawing.Size(118, 23)
        Me.ButtonAddCashDrawer.TabIndex = 1
        Me.ButtonAddCashDrawer.Text = "Add Cash Drawer"
        Me.ButtonAddCashDrawer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddCashDrawer.UseVisualStyleBackColor = True
        '
        'CheckBoxIncludeInactive
        '
        Me.CheckBoxIncludeInactive.AutoSize = True
        Me.CheckBoxIncludeInactive.Location = New System.Drawing.Point(12, 244)
        Me.CheckBoxIncludeInactive.Name = "CheckBoxIncludeInactive"
        Me.CheckBoxIncludeInactive.Size = New System.Drawing.Size(171, 17)
        Me.CheckBoxIncludeInactive.TabIndex = 3
        Me.CheckBoxIncludeInactive.Text = "Include Inactive Cash Drawers"
        Me.CheckBoxIncludeInactive.UseVisualStyleBackColor = True
        '
        'CashDrawerList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 299)
        Me.Controls.Add(Me.CheckBoxIncludeInactive)
        Me.Controls.Add(Me.ButtonAddCashDrawer)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GridControlCashDrawers)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CashDrawerList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cash Drawers"
        CType(Me.GridControlCashDrawers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCashDrawers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridControlCashDrawers As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewCashDrawers As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnCommands As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents GridColumnIsActive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnWorkstation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ButtonAddCashDrawer As System.Windows.Forms.Button
    Friend WithEvents CheckBoxIncludeInactive As System.Windows.Forms.CheckBox
End Class
End Namespace
