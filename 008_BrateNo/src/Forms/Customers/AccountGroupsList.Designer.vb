Namespace BrateNo.Forms.Customers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountGroupsList
    Inherits BrateNo.BratenoFormTemplate

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccountGroupsList))
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.GridControlAccountGroups = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAccountGroups = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnActions = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnReportName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnDescription = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnSort = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAccountGroupID = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlAccountGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAccountGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(495, 403)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAdd.AutoSize = True
        Me.ButtonAdd.Image = My.Resources.Resources.AddPlus
        Me.ButtonAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 403)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(124, 23)
        Me.ButtonAdd.TabIndex = 7
        Me.ButtonAdd.Text = "Add Account Group"
        Me.ButtonAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'GridControlAccountGroups
        '
        Me.GridControlAccountGroups.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridControlAccountGroups.Location = New System.Drawing.Point(9, 13)
        Me.GridControlAccountGroups.MainView = Me.GridViewAccountGroups
        Me.GridControlAccountGroups.Name = "GridControlAccountGroups"
        Me.GridControlAccountGroups.Size = New System.Drawing.Size(564, 377)
        Me.GridControlAccountGroups.TabIndex = 6
        Me.GridControlAccountGroups.TabStop = False
        Me.GridControlAccountGroups.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAccountGroups})
        '
        'GridViewAccountGroups
        '
        Me.GridViewAccountGroups.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnActions, Me.GridColumnReportName, Me.GridColumnDescription, Me.GridColumnSort, Me.GridColumnAccountGroupID})
        Me.GridViewAccountGroups.GridControl = Me.GridControlAccountGroups
        Me.GridViewAccountGroups.Name = "GridViewAccountGroups"
        Me.GridViewAccountGroups.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewAccountGroups.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewAccountGroups.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewAccountGroups.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewAccountGroups.OptionsFind.AlwaysVisible = True
        Me.GridViewAccountGroups.OptionsFind.FindDelay = 500
        Me.GridViewAccountGroups.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewAccountGroups.OptionsFind.ShowCloseButton = False
        Me.GridViewAccountGroups.OptionsFind.ShowFindButton = False
        Me.GridViewAccountGroups.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewAccountGroups.OptionsView.ShowDetailButtons = False
        Me.GridViewAccountGroups.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewAccountGroups.OptionsView.ShowGroupPanel = False
        Me.GridViewAccountGroups.OptionsView.ShowIndicator = False
        '
        'GridColumnActions
        '
        Me.GridColumnActions.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumnActions.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumnActions.Caption = "GridColumnd1"
        Me.GridColumnActions.ColumnEdit = Me.RepositoryItemButtonEditControls
        Me.GridColumnActions.MaxWidth = 47
        Me.GridColumnActions.MinWidth = 47
        Me.GridColumnActions.Name = "GridColumnActions"
        Me.GridColumnActions.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnActions.OptionsColumn.AllowSize = False
        Me.GridColumnActions.OptionsColumn.FixedWidth = True
        Me.GridColumnActions.OptionsColumn.ShowCaption = False
        Me.GridColumnActions.OptionsColumn.TabStop = False
        Me.GridColumnActions.Visible = True
        Me.GridColumnActions.VisibleIndex = 0
        Me.GridColumnActions.Width = 47
        '
        'GridColumnReportName
        '
        Me.GridColumnReportName.Caption = "Report Name"
        Me.GridColumnReportName.FieldName = "ReportName"
        Me.GridColumnReportName.MinWidth = 10
        Me.GridColumnReportName.Name = "GridColumnReportName"
        Me.GridColumnReportName.OptionsColumn.AllowEdit = False
        Me.GridColumnReportName.OptionsColumn.TabStop = False
        Me.GridColumnReportName.Visible = True
        Me.GridColumnReportName.VisibleIndex = 1
        '
        'GridColumnDescription
        '
        Me.GridColumnDescription.Caption = "Description"
        Me.GridColumnDescription.FieldName = "Description"
        Me.GridColumnDescription.Name = "GridColumnDescription"
        Me.GridColumnDescription.OptionsColumn.AllowEdit = False
        Me.GridColumnDescription.OptionsColumn.TabStop = False
        Me.GridColumnDescription.Visible = True
        Me.GridColumnDescription.VisibleIndex = 2
        Me.GridColumnDescription.Width = 365
        '
        'GridColumnSort
        '
        Me.GridColumnSort.Caption = "Sort"
        Me.GridColumnSort.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumnSort.FieldName = "Sort"
        Me.GridColumnSort.MinWidth = 10
        Me.GridColumnSort.Name = "GridColumnSort"
        Me.GridColumnSort.OptionsColumn.AllowEdit = False
        Me.GridColumnSort.OptionsColumn.TabStop = False
        Me.GridColumnSort.Visible = True
        Me.GridColumnSort.VisibleIndex = 3
        '
        'GridColumnAccountGroupID
        '
        Me.GridColumnAccountGroupID.FieldName = "ID"
        Me.GridColumnAccountGroupID.Name = "GridColumnAccountGroupID"
        Me.GridColumnAccountGroupID.OptionsColumn.AllowEdit = False
        Me.GridColumnAccountGroupID.OptionsColumn.TabStop = False
        '
        'AccountGroupsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 438)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.GridControlAccountGroups)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccountGroupsList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manage Account Groups"
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlAccountGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAccountGroups, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents GridControlAccountGroups As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAccountGroups As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnActions As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnReportName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnDescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnSort As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAccountGroupID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class
End Namespace
