Namespace BrateNo.Controls.Widgets
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CitizenActivitiesWidget
    Inherits BrateNo.Controls.Core.AWidget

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
        Me.PanelView = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelDocumentSearch = New System.Windows.Forms.Panel()
        Me.SearchDocumentsButton = New System.Windows.Forms.Button()
        Me.PanelApplyForMarriageLicense = New System.Windows.Forms.Panel()
        Me.ApplyForMarriageLicenseButton = New System.Windows.Forms.Button()
        Me.PanelConfiguration = New System.Windows.Forms.Panel()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxApplyForMarriageLicense = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDocumentSearch = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SimpleButtonSave = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButtonCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.emptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.emptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PanelView.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.PanelDocumentSearch.SuspendLayout()
        Me.PanelApplyForMarriageLicense.SuspendLayout()
        Me.PanelConfiguration.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelView
        '
        Me.PanelView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelView.AutoScroll = True
        Me.PanelView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelView.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelView.Location = New System.Drawing.Point(0, 0)
        Me.PanelView.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelView.Name = "PanelView"
        Me.PanelView.Size = New System.Drawing.Size(447, 98)
        Me.PanelView.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.PanelDocumentSearch, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PanelApplyForMarriageLicense, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(445, 77)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PanelDocumentSearch
        '
        Me.PanelDocumentSearch.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PanelDocumentSearch.AutoSize = True
        Me.PanelDocumentSearch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelDocumentSearch.Controls.Add(Me.SearchDocumentsButton)
        Me.PanelDocumentSearch.Location = New System.Drawing.Point(110, 3)
        Me.PanelDocumentSearch.Name = "PanelDocumentSearch"
        Me.PanelDocumentSearch.Size = New System.Drawing.Size(229, 32)
        Me.PanelDocumentSearch.TabIndex = 5
        '
        'SearchDocumentsButton
        '
        Me.SearchDocumentsButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchDocumentsButton.Image = My.Resources.Resources.SearchImage
        Me.SearchDocumentsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchDocumentsButton.Location = New System.Drawing.Point(0, 0)
        Me.SearchDocumentsButton.Margin = New System.Windows.Forms.Padding(0)
        Me.SearchDocumentsButton.Name = "SearchDocumentsButton"
        Me.SearchDocumentsButton.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.SearchDocumentsButton.Size = New System.Drawing.Size(229, 32)
        Me.SearchDocumentsButton.TabIndex = 1
        Me.SearchDocumentsButton.Text = " Search Documents"
        Me.SearchDocumentsButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.SearchDocumentsButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SearchDocumentsButton.UseVisualStyleBackColor = True
        '
        'PanelApplyForMarriageLicense
        '
        Me.PanelApplyForMarriageLicense.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PanelApplyForMarriageLicense.AutoSize = True
        Me.PanelApplyForMarriageLicense.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelApplyForMarriageLicense.Controls.Add(Me.ApplyForMarriageLicenseButton)
        Me.PanelApplyForMarriageLicense.Location = New System.Drawing.Point(110, 41)
        Me.PanelApplyForMarriageLicense.Name = "PanelApplyForMarriageLicense"
        Me.PanelApplyForMarriageLicense.Size = New System.Drawing.Size(229, 32)
        Me.PanelApplyForMarriageLicense.TabIndex = 6
        '
        'ApplyForMarriageLicenseButton
        '
        Me.ApplyForMarriageLicenseButton.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyForMarriageLicenseButton.Image = My.Resources.Resources.MarriageLicenses
        Me.ApplyForMarriageLicenseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ApplyForMarriageLicenseButton.Location = New System.Drawing.Point(0, 0)
        Me.ApplyForMarriageLicenseButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ApplyForMarriageLicenseButton.Name = "ApplyForMarriageLicenseButton"
        Me.ApplyForMarriageLicenseButton.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ApplyForMarriageLicenseButton.Size = New System.Drawing.Size(229, 32)
        Me.ApplyForMarriageLicenseButton.TabIndex = 2
        Me.ApplyForMarriageLicenseButton.Text = " Apply for Marriage License"
        Me.ApplyForMarriageLicenseButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ApplyForMarriageLicenseButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ApplyForMarriageLicenseButton.UseVisualStyleBackColor = True
        '
        'PanelConfiguration
        '
        Me.PanelConfiguration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelConfiguration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelConfiguration.Controls.Add(Me.LayoutControl1)
        Me.PanelConfiguration.Location = New System.Drawing.Point(0, 400)
        Me.PanelConfiguration.Name = "PanelConfiguration"
        Me.PanelConfiguration.Size = New System.Drawing.Size(459, 400)
        Me.PanelConfiguration.TabIndex = 1
        Me.PanelConfiguration.Visible = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.TableLayoutPanel2)
        Me.LayoutControl1.Controls.Add(Me.Label2)
        Me.LayoutControl1.Controls.Add(Me.SimpleButtonSave)
        Me.LayoutControl1.Controls.Add(Me.SimpleButtonCancel)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(822, 340, 678, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(457, 398)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxApplyForMarriageLicense, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxDocumentSearch, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(12, 46)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(433, 95)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'CheckBoxApplyForMarriageLicense
        '
        Me.CheckBoxApplyForMarriageLicense.AutoSize = True
        Me.CheckBoxApplyForMarriageLicense.Location = New System.Drawing.Point(3, 26)
        Me.CheckBoxApplyForMarriageLicense.Name = "CheckBoxApplyForMarriageLicense"
        Me.CheckBoxApplyForMarriageLicense.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CheckBoxApplyForMarriageLicense.Size = New System.Drawing.Size(158, 17)
        Me.CheckBoxApplyForMarriageLicense.TabIndex = 0
        Me.CheckBoxApplyForMarriageLicense.Text = "Apply for Marriage License"
        Me.CheckBoxApplyForMarriageLicense.UseVisualStyleBackColor = True
        '
        'CheckBoxDocumentSearch
        '
        Me.CheckBoxDocumentSearch.AutoSize = True
        Me.CheckBoxDocumentSearch.Location = New System.Drawing.Point(3, 3)
        Me.CheckBoxDocumentSearch.Name = "CheckBoxDocumentSearch"
        Me.CheckBoxDocumentSearch.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.CheckBoxDocumentSearch.Size = New System.Drawing.Size(120, 17)
        Me.CheckBoxDocumentSearch.TabIndex = 1
        Me.CheckBoxDocumentSearch.Text = "Search Documents"
        Me.CheckBoxDocumentSearch.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.MaximumSize = New System.Drawing.Size(0, 25)
        Me.Label2.MinimumSize = New System.Drawing.Size(0, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(5, 5, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(433, 25)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Citizen Activity Links Configuration"
        '
        'SimpleButtonSave
        '
        Me.SimpleButtonSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SimpleButtonSave.Location = New System.Drawing.Point(304, 335)
        Me.SimpleButtonSave.Name = "SimpleButtonSave"
        Me.SimpleButtonSave.Size = New System.Drawing.Size(66, 23)
        Me.SimpleButtonSave.StyleController = Me.LayoutControl1
        Me.SimpleButtonSave.TabIndex = 1
        Me.SimpleButtonSave.Text = "Save"
        '
        'SimpleButtonCancel
        '
        Me.SimpleButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.SimpleButtonCancel.Location = New System.Drawing.Point(379, 335)
        Me.SimpleButtonCancel.Name = "SimpleButtonCancel"
        Me.SimpleButtonCancel.Size = New System.Drawing.Size(66, 23)
        Me.SimpleButtonCancel.StyleController = Me.LayoutControl1
        Me.SimpleButtonCancel.TabIndex = 1
        Me.SimpleButtonCancel.Text = "Cancel"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3, Me.emptySpaceItem1, Me.emptySpaceItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.LayoutControlItem1, Me.EmptySpaceItem5, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(457, 398)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.SimpleButtonSave
        Me.LayoutControlItem2.CustomizationFormText = "layoutControlItem1"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(292, 323)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "layoutControlItem1"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.SimpleButtonCancel
        Me.LayoutControlItem3.CustomizationFormText = "layoutControlItem2"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(367, 323)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(70, 27)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "layoutControlItem2"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'emptySpaceItem1
        '
        Me.emptySpaceItem1.AllowHotTrack = False
        Me.emptySpaceItem1.CustomizationFormText = "emptySpaceItem1"
        Me.emptySpaceItem1.Location = New System.Drawing.Point(362, 323)
        Me.emptySpaceItem1.MaxSize = New System.Drawing.Size(5, 27)
        Me.emptySpaceItem1.MinSize = New System.Drawing.Size(5, 27)
        Me.emptySpaceItem1.Name = "emptySpaceItem1"
        Me.emptySpaceItem1.Size = New System.Drawing.Size(5, 27)
        Me.emptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.emptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'emptySpaceItem2
        '
        Me.emptySpaceItem2.AllowHotTrack = False
        Me.emptySpaceItem2.CustomizationFormText = "emptySpaceItem2"
        Me.emptySpaceItem2.Location = New System.Drawing.Point(0, 323)
        Me.emptySpaceItem2.Name = "emptySpaceItem2"
        Me.emptySpaceItem2.Size = New System.Drawing.Size(292, 27)
        Me.emptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 350)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(104, 28)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(104, 28)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(437, 28)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 133)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(437, 190)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.Label2
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(24, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(437, 24)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(437, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.TableLayoutPanel2
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 34)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(104, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(437, 99)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'Appearance
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        '
        'CitizenActivitiesWidget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelConfiguration)
        Me.Controls.Add(Me.PanelView)
        Me.Name = "CitizenActivitiesWidget"
        Me.Size = New System.Drawing.Size(459, 800)
        Me.PanelView.ResumeLayout(False)
        Me.PanelView.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.PanelDocumentSearch.ResumeLayout(False)
        Me.PanelApplyForMarriageLicense.ResumeLayout(False)
        Me.PanelConfiguration.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelView As System.Windows.Forms.Panel
    Friend WithEvents PanelConfiguration As System.Windows.Forms.Panel
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents SimpleButtonSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButtonCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents emptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents emptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckBoxApplyForMarriageLicense As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDocumentSearch As System.Windows.Forms.CheckBox
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents PanelDocumentSearch As System.Windows.Forms.Panel
    Friend WithEvents PanelApplyForMarriageLicense As System.Windows.Forms.Panel
    Friend WithEvents SearchDocumentsButton As System.Windows.Forms.Button
    Friend WithEvents ApplyForMarriageLicenseButton As System.Windows.Forms.Button

End Class
End Namespace
