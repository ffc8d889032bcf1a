Namespace BrateNo.Forms.Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExtendedFieldGroupList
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
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExtendedFieldGroupList))
        Me.GridControFieldGroups = New DevExpress.XtraGrid.GridControl()
        Me.GridViewFieldGroups = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnGroupName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnTabName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnFieldCount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnFieldGroupId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        CType(Me.GridControFieldGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewFieldGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControFieldGroups
        '
        Me.GridControFieldGroups.Location = New System.Drawing.Point(12, 15)
        Me.GridControFieldGroups.MainView = Me.GridViewFieldGroups
        Me.GridControFieldGroups.Name = "GridControFieldGroups"
        Me.GridControFieldGroups.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControls})
        Me.GridControFieldGroups.Size = New System.Drawing.Size(423, 222)
        Me.GridControFieldGroups.TabIndex = 0
        Me.GridControFieldGroups.TabStop = False
        Me.GridControFieldGroups.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewFieldGroups})
        '
        'GridViewFieldGroups
        '
        Me.GridViewFieldGroups.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnDelete, Me.GridColumnGroupName, Me.GridColumnTabName, Me.GridColumnFieldCount, Me.GridColumnFieldGroupId})
        Me.GridViewFieldGroups.GridControl = Me.GridControFieldGroups
        Me.GridViewFieldGroups.Name = "GridViewFieldGroups"
        Me.GridViewFieldGroups.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewFieldGroups.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewFieldGroups.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewFieldGroups.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewFieldGroups.OptionsFind.AlwaysVisible = True
        Me.GridViewFieldGroups.OptionsFind.FindDelay = 500
        Me.GridViewFieldGroups.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewFieldGroups.OptionsFind.ShowCloseButton = False
        Me.GridViewFieldGroups.OptionsFind.ShowFindButton = False
        Me.GridViewFieldGroups.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewFieldGroups.OptionsView.ShowDetailButtons = False
        Me.GridViewFieldGroups.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewFieldGroups.OptionsView.ShowGroupPanel = False
        Me.GridViewFieldGroups.OptionsView.ShowIndicator = False
        '
        'GridColumnDelete
        '
        Me.GridColumnDelete.Caption = "GridColumn1"
        Me.GridColumnDelete.ColumnEdit = Me.RepositoryItemButtonEditControls
        Me.GridColumnDelete.MaxWidth = 47
        Me.GridColumnDelete.MinWidth = 47
        Me.GridColumnDelete.Name = "GridColumnDelete"
        Me.GridColumnDelete.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnDelete.OptionsColumn.AllowSize = False
        Me.GridColumnDelete.OptionsColumn.FixedWidth = True
        Me.GridColumnDelete.OptionsColumn.ShowCaption = False
        Me.GridColumnDelete.OptionsColumn.TabStop = False
        Me.GridColumnDelete.Visible = True
        Me.GridColumnDelete.VisibleIndex = 0
        Me.GridColumnDelete.Width = 47
        '
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(My.Resources.Resources.Edit16x16, System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(My.Resources.Resources.TrashDeleteBlackAndRed, System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumnGroupName
        '
        Me.GridColumnGroupName.Caption = "Group Name"
        Me.GridColumnGroupName.FieldName = "GroupName"
        Me.GridColumnGroupName.MinWidth = 70
        Me.GridColumnGroupName.Name = "GridColumnGroupName"
        Me.GridColumnGroupName.OptionsColumn.AllowEdit = False
        Me.GridColumnGroupName.OptionsColumn.TabStop = False
        Me.GridColumnGroupName.Visible = True
        Me.GridColumnGroupName.VisibleIndex = 1
        Me.GridColumnGroupName.Width = 132
        '
        'GridColumnTabName
        '
        Me.GridColumnTabName.Caption = "Tab Name"
        Me.GridColumnTabName.FieldName = "TabName"
        Me.GridColumnTabName.Name = "GridColumnTabName"
        Me.GridColumnTabName.OptionsColumn.AllowEdit = False
        Me.GridColumnTabName.OptionsColumn.TabStop = False
        Me.GridColumnTabName.Visible = True
        Me.GridColumnTabName.VisibleIndex = 2
        Me.GridColumnTabName.Width = 176
        '
        'GridColumnFieldCount
        '
        Me.GridColumnFieldCount.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumnFieldCount.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnFieldCount.Caption = "Field Count"
        Me.GridColumnFieldCount.FieldName = "FieldCount"
        Me.GridColumnFieldCount.MaxWidth = 70
        Me.GridColumnFieldCount.MinWidth = 70
        Me.GridColumnFieldCount.Name = "GridColumnFieldCount"
        Me.GridColumnFieldCount.OptionsColumn.AllowEdit = False
        Me.GridColumnFieldCount.OptionsColumn.TabStop = False
        Me.GridColumnFieldCount.Visible = True
        Me.GridColumnFieldCount.VisibleIndex = 3
        Me.GridColumnFieldCount.Width = 70
        '
        'GridColumnFieldGroupId
        '
        Me.GridColumnFieldGroupId.FieldName = "FieldGroupId"
        Me.GridColumnFieldGroupId.Name = "GridColumnFieldGroupId"
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Location = New System.Drawing.Point(346, 252)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(89, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.AutoSize = True
        Me.ButtonAdd.Image = My.Resources.Resources.AddPlus
        Me.ButtonAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAdd.Location = New System.Drawing.Point(15, 252)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(105, 23)
        Me.ButtonAdd.TabIndex = 1
        Me.ButtonAdd.Text = "Add Field Group"
        Me.ButtonAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ExtendedFieldGroupList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 283)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GridControFieldGroups)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExtendedFieldGroupList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Extended Field Sets"
        CType(Me.GridControFieldGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewFieldGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GridControFieldGroups As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewFieldGroups As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnGroupName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnTabName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnFieldCount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents GridColumnFieldGroupId As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
