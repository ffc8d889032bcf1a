Namespace BrateNo
Partial Class frmDocument
    Inherits BrateNo.BratenoFormTemplate

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDocument))
        Me.BarButtonItemActions.MergeOrder = 81
        Me.BarButtonItemActions.Name = "BarButtonItemActions"
        Me.PopupMenuActions.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.blLabels)})
        Me.PopupMenuActions.Name = "PopupMenuActions"
        Me.tbbScan.Caption = "Scan"
        Me.tbbScan.Glyph = CType(resources.GetObject("tbbScan.Glyph"), System.Drawing.Image)
        Me.tbbScan.Hint = "Scan"
        Me.tbbScan.Id = 15
        Me.tbbScan.MergeOrder = 1000
        Me.tbbScan.Name = "tbbScan"
        Me.tbbThumbnails.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tbbThumbnails.Caption = "Thumbnails"
        Me.tbbThumbnails.Glyph = CType(resources.GetObject("tbbThumbnails.Glyph"), System.Drawing.Image)
        Me.tbbThumbnails.Hint = "Show/Hide Thumbnails"
        Me.tbbThumbnails.Id = 21
        Me.tbbThumbnails.MergeOrder = 1010
        Me.tbbThumbnails.Name = "tbbThumbnails"
        Me.tbbDetachViewer.Caption = "Detach"
        Me.tbbDetachViewer.Glyph = My.Resources.Resources.ImageViewerDetachViewer
        Me.tbbDetachViewer.Hint = "Detach Image Viewer"
        Me.tbbDetachViewer.Id = 32
        Me.tbbDetachViewer.MergeOrder = 1020
        Me.tbbDetachViewer.Name = "tbbDetachViewer"
        Me.tbbDetachViewer.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Me.tbbNavFirst.Caption = "First"
        Me.tbbNavFirst.Glyph = CType(resources.GetObject("tbbNavFirst.Glyph"), System.Drawing.Image)
        Me.tbbNavFirst.Hint = "First Document"
        Me.tbbNavFirst.Id = 23
        Me.tbbNavFirst.MergeOrder = 1100
        Me.tbbNavFirst.Name = "tbbNavFirst"
        Me.tbbNavPrev.Caption = "Previous"
        Me.tbbNavPrev.Glyph = CType(resources.GetObject("tbbNavPrev.Glyph"), System.Drawing.Image)
        Me.tbbNavPrev.Hint = "Previous Document"
        Me.tbbNavPrev.Id = 24
        Me.tbbNavPrev.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt _
                    Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys))
        Me.tbbNavPrev.MergeOrder = 1110
        Me.tbbNavPrev.Name = "tbbNavPrev"
        Me.cboNavType.Caption = "NavType"
        Me.cboNavType.Edit = Me.RepositoryItemComboBox1
        Me.cboNavType.EditValue = "By Rec. Date"
        Me.cboNavType.Id = 25
        Me.cboNavType.MergeOrder = 1120
        Me.cboNavType.Name = "cboNavType"
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"By Doc #", "By Rec. Date", "By Book/Page", "Search Results"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.tbbNavNext.Caption = "Next"
        Me.tbbNavNext.Glyph = CType(resources.GetObject("tbbNavNext.Glyph"), System.Drawing.Image)
        Me.tbbNavNext.Hint = "Next Document"
        Me.tbbNavNext.Id = 26
        Me.tbbNavNext.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt _
                    Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys))
        Me.tbbNavNext.MergeOrder = 1130
        Me.tbbNavNext.Name = "tbbNavNext"
        Me.tbbNavLast.Caption = "Last"
        Me.tbbNavLast.Glyph = CType(resources.GetObject("tbbNavLast.Glyph"), System.Drawing.Image)
        Me.tbbNavLast.Hint = "Last Document"
        Me.tbbNavLast.Id = 27
        Me.tbbNavLast.MergeOrder = 1140
        Me.tbbNavLast.Name = "tbbNavLast"
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(1012, 53)
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 649)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1012, 0)
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 53)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 596)
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1012, 53)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 596)
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        Me.LegalContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LegalInsertBeforeMenuItem, Me.LegalInsertAfterMenuItem, Me.MenuItem2, Me.LegalEditMenuItem, Me.LegalDeleteMenuItem, Me.LegalAddNewMenuItem})
        Me.LegalInsertBeforeMenuItem.Index = 0
        Me.LegalInsertBeforeMenuItem.Text = "Insert Before..."
        Me.LegalInsertAfterMenuItem.Index = 1
        Me.LegalInsertAfterMenuItem.Text = "Insert After..."
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        Me.LegalEditMenuItem.Index = 3
        Me.LegalEditMenuItem.Text = "Edit"
        Me.LegalDeleteMenuItem.Index = 4
        Me.LegalDeleteMenuItem.Text = "Delete"
        Me.LegalAddNewMenuItem.Index = 5
        Me.LegalAddNewMenuItem.Text = "Add New"
        Me.BirthNameTextBox.Location = New System.Drawing.Point(6, 20)
        Me.BirthNameTextBox.MaxLength = 50
        Me.BirthNameTextBox.Name = "BirthNameTextBox"
        Me.BirthNameTextBox.Size = New System.Drawing.Size(115, 20)
        Me.BirthNameTextBox.TabIndex = 1
        Me.TextBox1.Location = New System.Drawing.Point(126, 20)
        Me.TextBox1.MaxLength = 50
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(115, 20)
        Me.TextBox1.TabIndex = 31
        Me.TextBox2.Location = New System.Drawing.Point(246, 20)
        Me.TextBox2.MaxLength = 50
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(115, 20)
        Me.TextBox2.TabIndex = 33
        Me.TextBox3.Location = New System.Drawing.Point(195, 151)
        Me.TextBox3.MaxLength = 100
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(172, 20)
        Me.TextBox3.TabIndex = 10
        Me.TextBox6.Location = New System.Drawing.Point(6, 194)
        Me.TextBox6.MaxLength = 20
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(122, 20)
        Me.TextBox6.TabIndex = 11
        Me.TextBox5.Location = New System.Drawing.Point(134, 194)
        Me.TextBox5.MaxLength = 125
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(233, 20)
        Me.TextBox5.TabIndex = 12
        Me.TextBox4.Location = New System.Drawing.Point(321, 20)
        Me.TextBox4.MaxLength = 50
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(42, 20)
        Me.TextBox4.TabIndex = 33
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1012, 649)
        Me.Controls.Add(Me.splitMain)
        Me.Controls.Add(Me.pnlThumbs)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmDocument"
        Me.Text = "Document"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel1.PerformLayout()
        Me.splitMain.Panel2.ResumeLayout(False)
        CType(Me.splitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.ResumeLayout(False)
        CType(Me.tabSections, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSections.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabMain.PerformLayout()
        Me.PanelNotes.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PanelTableInternalNotes.ResumeLayout(False)
        Me.PanelTableInternalNotes.PerformLayout()
        Me.PanelNotesCell00.ResumeLayout(False)
        Me.PanelNotesCell00.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.BookPageLayoutPanel.ResumeLayout(False)
        Me.BookPageLayoutPanel.PerformLayout()
        Me.tabBirth.ResumeLayout(False)
        Me.tabBirth.PerformLayout()
        Me.BirthLayoutPanel.ResumeLayout(False)
        Me.BirthLayoutPanel.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tabDeath.ResumeLayout(False)
        Me.tabDeath.PerformLayout()
        Me.DeathBookPageLayoutPanel.ResumeLayout(False)
        Me.DeathBookPageLayoutPanel.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.tabConcealedLicense.ResumeLayout(False)
        Me.tabBusinessRegistration.ResumeLayout(False)
        Me.tabFees.ResumeLayout(False)
        Me.tabFees.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.tabRelating.ResumeLayout(False)
        Me.tabLegal.ResumeLayout(False)
        Me.tabLegal.PerformLayout()
        CType(Me.SubdivisionAliasPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSelectedLegal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbstractNumberTextBox.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabExtended.ResumeLayout(False)
        CType(Me.gcFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.riCombo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAssessors.ResumeLayout(False)
        Me.tabAssessors.PerformLayout()
        CType(Me.txtAssessorTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAssessorFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCollateral.ResumeLayout(False)
        Me.tabCollateral.PerformLayout()
        CType(Me.txtCollateralYear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitImaging.Panel1.ResumeLayout(False)
        Me.splitImaging.Panel1.PerformLayout()
        Me.splitImaging.Panel2.ResumeLayout(False)
        CType(Me.splitImaging, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitImaging.ResumeLayout(False)
        CType(Me.NonValidatedPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmThumbs.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popLabels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenuActions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
