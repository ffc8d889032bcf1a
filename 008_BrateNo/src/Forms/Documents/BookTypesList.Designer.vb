Namespace BrateNo.Forms.Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BookTypesList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BookTypesList))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAddBookType = New System.Windows.Forms.Button()
        Me.GridControlBookTypes = New DevExpress.XtraGrid.GridControl()
        Me.GridViewBookTypes = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnCommands = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumnName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAutoBook = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnCurrentBook = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnNextPage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnMaxPages = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAutoRoll = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnAllowOverage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnIncrementType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumnBookTypeID = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.GridControlBookTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewBookTypes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonClose.Location = New System.Drawing.Point(542, 252)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAddBookType
        '
        Me.ButtonAddBookType.AutoSize = True
        Me.ButtonAddBookType.Image = Global.My.Resources.Resources.AddPlus
        Me.ButtonAddBookType.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonAddBookType.Location = New System.Drawing.Point(15, 252)
        Me.ButtonAddBookType.Name = "ButtonAddBookType"
        Me.ButtonAddBookType.Size = New System.Drawing.Size(105, 25)
        Me.ButtonAddBookType.TabIndex = 1
        Me.ButtonAddBookType.Text = "Add Book Type"
        Me.ButtonAddBookType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAddBookType.UseVisualStyleBackColor = True
        '
        'GridControlBookTypes
        '
        Me.GridControlBookTypes.Location = New System.Drawing.Point(15, 12)
        Me.GridControlBookTypes.MainView = Me.GridViewBookTypes
        Me.GridControlBookTypes.Name = "GridControlBookTypes"
        Me.GridControlBookTypes.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControls})
        Me.GridControlBookTypes.Size = New System.Drawing.Size(602, 234)
        Me.GridControlBookTypes.TabIndex = 3
        Me.GridControlBookTypes.TabStop = False
        Me.GridControlBookTypes.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewBookTypes})
        '
        'GridViewBookTypes
        '
        Me.GridViewBookTypes.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnCommands, Me.GridColumnName, Me.GridColumnAutoBook, Me.GridColumnCurrentBook, Me.GridColumnNextPage, Me.GridColumnMaxPages, Me.GridColumnAutoRoll, Me.GridColumnAllowOverage, Me.GridColumnIncrementType, Me.GridColumnBookTypeID})
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Name = "FormatInactive"
        FormatConditionRuleExpression1.Appearance.ForeColor = System.Drawing.Color.Silver
        FormatConditionRuleExpression1.Appearance.Options.UseForeColor = True
        FormatConditionRuleExpression1.Expression = "[IsActive] = False"
        GridFormatRule1.Rule = FormatConditionRuleExpression1
        Me.GridViewBookTypes.FormatRules.Add(GridFormatRule1)
        Me.GridViewBookTypes.GridControl = Me.GridControlBookTypes
        Me.GridViewBookTypes.Name = "GridViewBookTypes"
        Me.GridViewBookTypes.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewBookTypes.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridViewBookTypes.OptionsCustomization.AllowQuickHideColumns = False
        Me.GridViewBookTypes.OptionsCustomization.CustomizationFormSearchBoxVisible = True
        Me.GridViewBookTypes.OptionsFind.AlwaysVisible = True
        Me.GridViewBookTypes.OptionsFind.FindDelay = 500
        Me.GridViewBookTypes.OptionsFind.FindMode = DevExpress.XtraEditors.FindMode.Always
        Me.GridViewBookTypes.OptionsFind.ShowCloseButton = False
        Me.GridViewBookTypes.OptionsFind.ShowFindButton = False
        Me.GridViewBookTypes.OptionsMenu.ShowAutoFilterRowItem = False
        Me.GridViewBookTypes.OptionsView.ShowDetailButtons = False
        Me.GridViewBookTypes.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GridViewBookTypes.OptionsView.ShowGroupPanel = False
        Me.GridViewBookTypes.OptionsView.ShowIndicator = False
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
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.Edit16x16, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Edit Record", "2", Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Delete Record", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'GridColumnName
        '
        Me.GridColumnName.Caption = "Name"
        Me.GridColumnName.FieldName = "TypeName"
        Me.GridColumnName.Name = "GridColumnName"
        Me.GridColumnName.OptionsColumn.AllowEdit = False
        Me.GridColumnName.Visible = True
        Me.GridColumnName.VisibleIndex = 1
        '
        'GridColumnAutoBook
        '
        Me.GridColumnAutoBook.Caption = "Auto-Book"
        Me.GridColumnAutoBook.FieldName = "AutoBook"
        Me.GridColumnAutoBook.Name = "GridColumnAutoBook"
        Me.GridColumnAutoBook.OptionsColumn.AllowEdit = False
        Me.GridColumnAutoBook.Visible = True
        Me.GridColumnAutoBook.VisibleIndex = 2
        '
        'GridColumnCurrentBook
        '
        Me.GridColumnCurrentBook.Caption = "Current Book"
        Me.GridColumnCurrentBook.FieldName = "CurrentBookName"
        Me.GridColumnCurrentBook.Name = "GridColumnCurrentBook"
        Me.GridColumnCurrentBook.OptionsColumn.AllowEdit = False
        Me.GridColumnCurrentBook.Visible = True
        Me.GridColumnCurrentBook.VisibleIndex = 3
        '
        'GridColumnNextPage
        '
        Me.GridColumnNextPage.Caption = "Next Page"
        Me.GridColumnNextPage.FieldName = "NextPage"
        Me.GridColumnNextPage.Name = "GridColumnNextPage"
        Me.GridColumnNextPage.OptionsColumn.AllowEdit = False
        Me.GridColumnNextPage.Visible = True
        Me.GridColumnNextPage.VisibleIndex = 4
        '
        'GridColumnMaxPages
        '
        Me.GridColumnMaxPages.Caption = "Max Pages"
        Me.GridColumnMaxPages.FieldName = "MaxAvailablePages"
        Me.GridColumnMaxPages.Name = "GridColumnMaxPages"
        Me.GridColumnMaxPages.OptionsColumn.AllowEdit = False
        Me.GridColumnMaxPages.Visible = True
        Me.GridColumnMaxPages.VisibleIndex = 5
        '
        'GridColumnAutoRoll
        '
        Me.GridColumnAutoRoll.Caption = "Auto Roll"
        Me.GridColumnAutoRoll.FieldName = "AutoRoll"
        Me.GridColumnAutoRoll.Name = "GridColumnAutoRoll"
        Me.GridColumnAutoRoll.OptionsColumn.AllowEdit = False
        Me.GridColumnAutoRoll.Visible = True
        Me.GridColumnAutoRoll.VisibleIndex = 6
        '
        'GridColumnAllowOverage
        '
        Me.GridColumnAllowOverage.Caption = "Allow Overage"
        Me.GridColumnAllowOverage.FieldName = "AllowOverage"
        Me.GridColumnAllowOverage.Name = "GridColumnAllowOverage"
        Me.GridColumnAllowOverage.OptionsColumn.AllowEdit = False
        Me.GridColumnAllowOverage.Visible = True
        Me.GridColumnAllowOverage.VisibleIndex = 7
        '
        'GridColumnIncrementType
        '
        Me.GridColumnIncrementType.Caption = "Increment Type"
        Me.GridColumnIncrementType.FieldName = "IncrementType"
        Me.GridColumnIncrementType.Name = "GridColumnIncrementType"
        Me.GridColumnIncrementType.OptionsColumn.AllowEdit = False
        Me.GridColumnIncrementType.Visible = True
        Me.GridColumnIncrementType.VisibleIndex = 8
        '
        'GridColumnBookTypeID
        '
        Me.GridColumnBookTypeID.FieldName = "BookTypeID"
        Me.GridColumnBookTypeID.Name = "GridColumnBookTypeID"
        Me.GridColumnBookTypeID.OptionsColumn.AllowEdit = False
        '
        'BookTypesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 283)
        Me.Controls.Add(Me.GridControlBookTypes)
        Me.Controls.Add(Me.ButtonAddBookType)
        Me.Controls.Add(Me.ButtonClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BookTypesList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Book Types"
        CType(Me.GridControlBookTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewBookTypes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonAddBookType As System.Windows.Forms.Button
    Friend WithEvents GridControlBookTypes As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewBookTypes As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnCommands As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumnName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAutoBook As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnCurrentBook As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnNextPage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnMaxPages As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAutoRoll As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnAllowOverage As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnIncrementType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnBookTypeID As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
