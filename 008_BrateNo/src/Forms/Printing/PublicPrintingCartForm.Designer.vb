Namespace BrateNo.Forms.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PublicPrintingCartForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim FormatConditionRuleExpression1 As DevExpress.XtraEditors.FormatConditionRuleExpression = New DevExpress.XtraEditors.FormatConditionRuleExpression()
        Dim GridFormatRule1 As DevExpress.XtraGrid.GridFormatRule = New DevExpress.XtraGrid.GridFormatRule()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.PrintQueueGridControl = New DevExpress.XtraGrid.GridControl()
        Me.PrintQueueGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumnCommands = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEditControls = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.DescriptionGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.HyperLinkRepositoryItem = New DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit()
        Me.PagesGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NumberOfPagesGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CertifiedGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AmountGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TotalPriceLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SubmitQueueButton = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.EmptyQueueLabel = New System.Windows.Forms.Label()
        CType(Me.PrintQueueGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintQueueGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HyperLinkRepositoryItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrintQueueGridControl
        '
        Me.PrintQueueGridControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PrintQueueGridControl.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintQueueGridControl.Location = New System.Drawing.Point(12, 43)
        Me.PrintQueueGridControl.MainView = Me.PrintQueueGridView
        Me.PrintQueueGridControl.MaximumSize = New System.Drawing.Size(602, 213)
        Me.PrintQueueGridControl.MinimumSize = New System.Drawing.Size(602, 28)
        Me.PrintQueueGridControl.Name = "PrintQueueGridControl"
        Me.PrintQueueGridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEditControls, Me.HyperLinkRepositoryItem})
        Me.PrintQueueGridControl.Size = New System.Drawing.Size(602, 213)
        Me.PrintQueueGridControl.TabIndex = 1
        Me.PrintQueueGridControl.TabStop = False
        Me.PrintQueueGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PrintQueueGridView})
        '
        'PrintQueueGridView
        '
        Me.PrintQueueGridView.Appearance.Empty.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrintQueueGridView.Appearance.Empty.Options.UseBackColor = True
        Me.PrintQueueGridView.Appearance.EvenRow.BackColor = System.Drawing.SystemColors.Control
        Me.PrintQueueGridView.Appearance.EvenRow.Options.UseBackColor = True
        Me.PrintQueueGridView.Appearance.Row.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PrintQueueGridView.Appearance.Row.Options.UseBackColor = True
        Me.PrintQueueGridView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.PrintQueueGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumnCommands, Me.DescriptionGridColumn, Me.PagesGridColumn, Me.NumberOfPagesGridColumn, Me.CertifiedGridColumn, Me.AmountGridColumn})
        Me.PrintQueueGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        GridFormatRule1.ApplyToRow = True
        GridFormatRule1.Name = "FormatInactive"
        FormatConditionRuleExpression1.Appearance.ForeColor = System.Drawing.Color.Silver
        FormatConditionRuleExpression1.Appearance.Options.UseForeColor = True
        FormatConditionRuleExpression1.Expression = "[IsActive] = False"
        GridFormatRule1.Rule = FormatConditionRuleExpression1
        Me.PrintQueueGridView.FormatRules.Add(GridFormatRule1)
        Me.PrintQueueGridView.GridControl = Me.PrintQueueGridControl
        Me.PrintQueueGridView.Name = "PrintQueueGridView"
        Me.PrintQueueGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.PrintQueueGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.PrintQueueGridView.OptionsCustomization.AllowColumnMoving = False
        Me.PrintQueueGridView.OptionsCustomization.AllowFilter = False
        Me.PrintQueueGridView.OptionsCustomization.AllowGroup = False
        Me.PrintQueueGridView.OptionsCustomization.AllowQuickHideColumns = False
        Me.PrintQueueGridView.OptionsFind.FindDelay = 500
        Me.PrintQueueGridView.OptionsFind.ShowCloseButton = False
        Me.PrintQueueGridView.OptionsFind.ShowFindButton = False
        Me.PrintQueueGridView.OptionsMenu.ShowAutoFilterRowItem = False
        Me.PrintQueueGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.PrintQueueGridView.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.PrintQueueGridView.OptionsView.ColumnAutoWidth = False
        Me.PrintQueueGridView.OptionsView.ShowColumnHeaders = False
        Me.PrintQueueGridView.OptionsView.ShowDetailButtons = False
        Me.PrintQueueGridView.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.PrintQueueGridView.OptionsView.ShowGroupPanel = False
        Me.PrintQueueGridView.OptionsView.ShowHorizontalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.PrintQueueGridView.OptionsView.ShowIndicator = False
        Me.PrintQueueGridView.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.PrintQueueGridView.OptionsView.ShowVerticalLines = DevExpress.Utils.DefaultBoolean.[False]
        Me.PrintQueueGridView.PaintStyleName = "MixedXP"
        '
        'GridColumnCommands
        '
        Me.GridColumnCommands.Caption = "GridColumn1"
        Me.GridColumnCommands.ColumnEdit = Me.RepositoryItemButtonEditControls
        Me.GridColumnCommands.MaxWidth = 30
        Me.GridColumnCommands.MinWidth = 30
        Me.GridColumnCommands.Name = "GridColumnCommands"
        Me.GridColumnCommands.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumnCommands.OptionsColumn.AllowSize = False
        Me.GridColumnCommands.OptionsColumn.FixedWidth = True
        Me.GridColumnCommands.OptionsColumn.ShowCaption = False
        Me.GridColumnCommands.OptionsColumn.TabStop = False
        Me.GridColumnCommands.Visible = True
        Me.GridColumnCommands.VisibleIndex = 0
        Me.GridColumnCommands.Width = 30
        '
        'RepositoryItemButtonEditControls
        '
        Me.RepositoryItemButtonEditControls.AutoHeight = False
        Me.RepositoryItemButtonEditControls.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Global.My.Resources.Resources.TrashDeleteBlackAndRed, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "", "3", Nothing, True)})
        Me.RepositoryItemButtonEditControls.Name = "RepositoryItemButtonEditControls"
        Me.RepositoryItemButtonEditControls.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'DescriptionGridColumn
        '
        Me.DescriptionGridColumn.AppearanceCell.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.DescriptionGridColumn.AppearanceCell.Options.UseFont = True
        Me.DescriptionGridColumn.Caption = "Description"
        Me.DescriptionGridColumn.ColumnEdit = Me.HyperLinkRepositoryItem
        Me.DescriptionGridColumn.FieldName = "Description"
        Me.DescriptionGridColumn.MinWidth = 325
        Me.DescriptionGridColumn.Name = "DescriptionGridColumn"
        Me.DescriptionGridColumn.ToolTip = "Click to View"
        Me.DescriptionGridColumn.Visible = True
        Me.DescriptionGridColumn.VisibleIndex = 1
        Me.DescriptionGridColumn.Width = 325
        '
        'HyperLinkRepositoryItem
        '
        Me.HyperLinkRepositoryItem.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HyperLinkRepositoryItem.Appearance.Options.UseFont = True
        Me.HyperLinkRepositoryItem.AutoHeight = False
        Me.HyperLinkRepositoryItem.Name = "HyperLinkRepositoryItem"
        '
        'PagesGridColumn
        '
        Me.PagesGridColumn.AppearanceCell.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.PagesGridColumn.AppearanceCell.Options.UseFont = True
        Me.PagesGridColumn.Caption = "Pages"
        Me.PagesGridColumn.FieldName = "PagesGridColumn"
        Me.PagesGridColumn.Name = "PagesGridColumn"
        Me.PagesGridColumn.UnboundExpression = "Concat('Pages: ', [Pages])"
        Me.PagesGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.PagesGridColumn.Visible = True
        Me.PagesGridColumn.VisibleIndex = 2
        Me.PagesGridColumn.Width = 108
        '
        'NumberOfPagesGridColumn
        '
        Me.NumberOfPagesGridColumn.Caption = "NumberOfPages"
        Me.NumberOfPagesGridColumn.FieldName = "NumberOfPages"
        Me.NumberOfPagesGridColumn.Name = "NumberOfPagesGridColumn"
        '
        'CertifiedGridColumn
        '
        Me.CertifiedGridColumn.AppearanceCell.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Italic)
        Me.CertifiedGridColumn.AppearanceCell.Options.UseFont = True
        Me.CertifiedGridColumn.Caption = "GridColumn1"
        Me.CertifiedGridColumn.FieldName = "CertifiedGridColumn"
        Me.CertifiedGridColumn.MinWidth = 75
        Me.CertifiedGridColumn.Name = "CertifiedGridColumn"
        Me.CertifiedGridColumn.UnboundExpression = "Iif([RequiresCertification], ' *Certified ', '')"
        Me.CertifiedGridColumn.UnboundType = DevExpress.Data.UnboundColumnType.[String]
        Me.CertifiedGridColumn.Visible = True
        Me.CertifiedGridColumn.VisibleIndex = 3
        '
        'AmountGridColumn
        '
        Me.AmountGridColumn.AppearanceCell.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.AmountGridColumn.AppearanceCell.Options.UseFont = True
        Me.AmountGridColumn.Caption = "Amount"
        Me.AmountGridColumn.DisplayFormat.FormatString = "c2"
        Me.AmountGridColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.AmountGridColumn.FieldName = "Amount"
        Me.AmountGridColumn.Name = "AmountGridColumn"
        Me.AmountGridColumn.Visible = True
        Me.AmountGridColumn.VisibleIndex = 4
        Me.AmountGridColumn.Width = 103
        '
        'TotalPriceLabel
        '
        Me.TotalPriceLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TotalPriceLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalPriceLabel.Location = New System.Drawing.Point(502, 263)
        Me.TotalPriceLabel.Name = "TotalPriceLabel"
        Me.TotalPriceLabel.Size = New System.Drawing.Size(108, 19)
        Me.TotalPriceLabel.TabIndex = 24
        Me.TotalPriceLabel.Text = "Fee Amount $$"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(452, 263)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 18)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Total:"
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Image = Global.My.Resources.Resources.delete
        Me.CloseButton.Location = New System.Drawing.Point(606, 3)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(16, 17)
        Me.CloseButton.TabIndex = 26
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(258, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 18)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Print Queue"
        '
        'SubmitQueueButton
        '
        Me.SubmitQueueButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SubmitQueueButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubmitQueueButton.Location = New System.Drawing.Point(12, 294)
        Me.SubmitQueueButton.Name = "SubmitQueueButton"
        Me.SubmitQueueButton.Size = New System.Drawing.Size(602, 41)
        Me.SubmitQueueButton.TabIndex = 0
        Me.SubmitQueueButton.Text = "Submit Queue"
        Me.SubmitQueueButton.UseVisualStyleBackColor = True
        '
        'ClearButton
        '
        Me.ClearButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ClearButton.Location = New System.Drawing.Point(12, 262)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(91, 23)
        Me.ClearButton.TabIndex = 29
        Me.ClearButton.TabStop = False
        Me.ClearButton.Text = "Clear"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'EmptyQueueLabel
        '
        Me.EmptyQueueLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.EmptyQueueLabel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmptyQueueLabel.Location = New System.Drawing.Point(15, 46)
        Me.EmptyQueueLabel.Name = "EmptyQueueLabel"
        Me.EmptyQueueLabel.Size = New System.Drawing.Size(595, 21)
        Me.EmptyQueueLabel.TabIndex = 30
        Me.EmptyQueueLabel.Text = "You have no items in your queue."
        Me.EmptyQueueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.EmptyQueueLabel.Visible = False
        '
        'PublicPrintingCartForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(626, 347)
        Me.ControlBox = False
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.SubmitQueueButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.TotalPriceLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EmptyQueueLabel)
        Me.Controls.Add(Me.PrintQueueGridControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(628, 349)
        Me.Name = "PublicPrintingCartForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PrintQueueGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintQueueGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEditControls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HyperLinkRepositoryItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintQueueGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents PrintQueueGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnCommands As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEditControls As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents TotalPriceLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SubmitQueueButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents EmptyQueueLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptionGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents HyperLinkRepositoryItem As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents PagesGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NumberOfPagesGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AmountGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CertifiedGridColumn As DevExpress.XtraGrid.Columns.GridColumn
End Class
End Namespace
