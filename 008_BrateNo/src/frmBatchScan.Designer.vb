Imports Atalasoft.Imaging
Imports Atalasoft.Annotate
Imports Atalasoft.Twain
Imports TD.Eyefinder
Namespace BrateNo
Partial Public Class frmBatchScan
    Inherits BratenoFormTemplate
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchScan))
        Me.thumbView = New Atalasoft.Imaging.WinControls.ThumbnailView
        Me.twainBatch = New Atalasoft.Twain.Acquisition
        Me.lvwExceptions = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.tvwScans = New System.Windows.Forms.TreeView
        Me.imlMain = New System.Windows.Forms.ImageList(Me.components)
        Me.headBatch = New TD.Eyefinder.HeaderControl
        Me.headPage = New TD.Eyefinder.HeaderControl
        Me.imgMain = New Atalasoft.Annotate.UI.AnnotateViewer
        Me.headThumbs = New TD.Eyefinder.HeaderControl
        Me.mnuImageContext = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.miRotateRight = New System.Windows.Forms.ToolStripMenuItem
        Me.mIRotateLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.miRotate180 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.miDeskew = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tbbScan = New System.Windows.Forms.ToolStripButton
        Me.tbtScanner = New System.Windows.Forms.ToolStripTextBox
        Me.tbbPickScanner = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tbbAdvanced = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmImageTools = New System.Windows.Forms.ToolStripDropDownButton
        Me.tbbRotateRight = New System.Windows.Forms.ToolStripMenuItem
        Me.tbbRotateLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.tbbRotate180 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.DeskewImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tbbSlideshow = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tbbRemoveUnusable = New System.Windows.Forms.ToolStripButton
        Me.tbbProcessBatch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tbbScanFromFolder = New System.Windows.Forms.ToolStripButton
        Me.tslUsers = New System.Windows.Forms.ToolStripLabel
        Me.tscUsers = New System.Windows.Forms.ToolStripComboBox
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.lblProgress = New System.Windows.Forms.Label
        Me.ProcessProgress = New System.Windows.Forms.ProgressBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ScanTreeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AssignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.headBatch.SuspendLayout()
        Me.headPage.SuspendLayout()
        Me.headThumbs.SuspendLayout()
        Me.mnuImageContext.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ScanTreeContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'thumbView
        '
        Me.thumbView.BackColor = System.Drawing.SystemColors.Window
        Me.thumbView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.thumbView.DragSelectionColor = System.Drawing.Color.Red
        Me.thumbView.ForeColor = System.Drawing.SystemColors.WindowText
        Me.thumbView.HighlightBackgroundColor = System.Drawing.SystemColors.Highlight
        Me.thumbView.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Me.thumbView.LoadErrorMessage = ""
        Me.thumbView.Location = New System.Drawing.Point(1, 26)
        Me.thumbView.Margins = New Atalasoft.Imaging.WinControls.Margin(4, 4, 4, 4)
        Me.thumbView.Name = "thumbView"
        Me.thumbView.SelectionMode = CType(1, Atalasoft.Imaging.WinControls.ThumbnailSelectionMode)
        Me.thumbView.SelectionRectangleBackColor = System.Drawing.Color.Transparent
        Me.thumbView.SelectionRectangleDashStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.thumbView.SelectionRectangleLineColor = System.Drawing.Color.Black
        Me.thumbView.Size = New System.Drawing.Size(862, 440)
        Me.thumbView.TabIndex = 39
        Me.thumbView.ThumbnailBackground = CType(Nothing, System.Drawing.Image)
        Me.thumbView.ThumbnailOffset = New System.Drawing.Point(0, 0)
        Me.thumbView.ThumbnailSize = New System.Drawing.Size(100, 100)
        '
        'twainBatch
        '
        Me.twainBatch.ApplicationIdentity.Country = Atalasoft.Twain.CountryCode.USA
        Me.twainBatch.ApplicationIdentity.Info = ""
        Me.twainBatch.ApplicationIdentity.Language = CType(13, Atalasoft.Twain.LanguageType)
        Me.twainBatch.ApplicationIdentity.Manufacturer = "Contoso Software"
        Me.twainBatch.ApplicationIdentity.ProductFamily = "Imaging"
        Me.twainBatch.ApplicationIdentity.ProductName = "MelriBex"
        Me.twainBatch.ApplicationIdentity.ProtocolMajor = 1
        Me.twainBatch.ApplicationIdentity.ProtocolMinor = 9
        Me.twainBatch.ApplicationIdentity.SupportedGroups = CType(((Atalasoft.Twain.TwainDataGroupFlags.Image Or Atalasoft.Twain.TwainDataGroupFlags.Audio) _
            Or Atalasoft.Twain.TwainDataGroupFlags.Control), Atalasoft.Twain.TwainDataGroupFlags)
        Me.twainBatch.ApplicationIdentity.VersionMajor = 2
        Me.twainBatch.ApplicationIdentity.VersionMinor = 0
        Me.twainBatch.Parent = Me
        '
        'lvwExceptions
        '
        Me.lvwExceptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwExceptions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader4})
        Me.lvwExceptions.FullRowSelect = True
        Me.lvwExceptions.GridLines = True
        Me.lvwExceptions.HideSelection = False
        Me.lvwExceptions.Location = New System.Drawing.Point(3, 501)
        Me.lvwExceptions.Name = "lvwExceptions"
        Me.lvwExceptions.Size = New System.Drawing.Size(1182, 149)
        Me.lvwExceptions.TabIndex = 40
        Me.lvwExceptions.UseCompatibleStateImageBehavior = False
        Me.lvwExceptions.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Message"
        Me.ColumnHeader3.Width = 473
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Document"
        Me.ColumnHeader1.Width = 131
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Page"
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Action"
        Me.ColumnHeader4.Width = 120
        '
        'tvwScans
        '
        Me.tvwScans.AllowDrop = True
        Me.tvwScans.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvwScans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwScans.HideSelection = False
        Me.tvwScans.ImageIndex = 0
        Me.tvwScans.ImageList = Me.imlMain
        Me.tvwScans.Location = New System.Drawing.Point(1, 26)
        Me.tvwScans.Name = "tvwScans"
        Me.tvwScans.SelectedImageIndex = 0
        Me.tvwScans.Size = New System.Drawing.Size(311, 440)
        Me.tvwScans.TabIndex = 42
        '
        'imlMain
        '
        Me.imlMain.ImageStream = CType(resources.GetObject("imlMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imlMain.Images.SetKeyName(0, "document")
        Me.imlMain.Images.SetKeyName(1, "page")
        Me.imlMain.Images.SetKeyName(2, "warning")
        Me.imlMain.Images.SetKeyName(3, "question")
        Me.imlMain.Images.SetKeyName(4, "stop")
        Me.imlMain.Images.SetKeyName(5, "batch")
        Me.imlMain.Images.SetKeyName(6, "remove.png")
        '
        'headBatch
        '
        Me.headBatch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.headBatch.Controls.Add(Me.tvwScans)
        Me.headBatch.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headBatch.Location = New System.Drawing.Point(3, 28)
        Me.headBatch.Name = "headBatch"
        Me.headBatch.Size = New System.Drawing.Size(313, 467)
        Me.headBatch.TabIndex = 43
        Me.headBatch.Text = "Batch"
        '
        'headPage
        '
        Me.headPage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.headPage.Controls.Add(Me.imgMain)
        Me.headPage.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headPage.Location = New System.Drawing.Point(311, 91)
        Me.headPage.Name = "headPage"
        Me.headPage.Size = New System.Drawing.Size(330, 131)
        Me.headPage.TabIndex = 44
        Me.headPage.Text = "Page View"
        Me.headPage.Visible = False
        '
        'imgMain
        '
        Me.imgMain.AntialiasDisplay = Atalasoft.Imaging.WinControls.AntialiasDisplayMode.ScaleToGray
        Me.imgMain.DefaultSecurity = Nothing
        Me.imgMain.DisplayProfile = Nothing
        Me.imgMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgMain.Location = New System.Drawing.Point(1, 26)
        Me.imgMain.Magnifier.BackColor = System.Drawing.Color.White
        Me.imgMain.Magnifier.BorderColor = System.Drawing.Color.Black
        Me.imgMain.Magnifier.Size = New System.Drawing.Size(100, 100)
        Me.imgMain.Name = "imgMain"
        Me.imgMain.OutputProfile = Nothing
        Me.imgMain.RotationSnapInterval = 0.0!
        Me.imgMain.RotationSnapThreshold = 0.0!
        Me.imgMain.Selection = Nothing
        Me.imgMain.Size = New System.Drawing.Size(328, 104)
        Me.imgMain.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.Default
        Me.imgMain.TabIndex = 45
        Me.imgMain.Text = "ImageViewer1"
        Me.imgMain.ToolTip = Nothing
        Me.imgMain.UndoManager.Levels = 0
        '
        'headThumbs
        '
        Me.headThumbs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.headThumbs.Controls.Add(Me.thumbView)
        Me.headThumbs.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.headThumbs.Location = New System.Drawing.Point(321, 28)
        Me.headThumbs.Name = "headThumbs"
        Me.headThumbs.Size = New System.Drawing.Size(864, 467)
        Me.headThumbs.TabIndex = 45
        Me.headThumbs.Text = "Thumbnail View"
        '
        'mnuImageContext
        '
        Me.mnuImageContext.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miRotateRight, Me.mIRotateLeft, Me.miRotate180, Me.ToolStripMenuItem1, Me.miDeskew})
        Me.mnuImageContext.Name = "mnuImageContext"
        Me.mnuImageContext.Size = New System.Drawing.Size(151, 98)
        '
        'miRotateRight
        '
        Me.miRotateRight.Name = "miRotateRight"
        Me.miRotateRight.Size = New System.Drawing.Size(150, 22)
        Me.miRotateRight.Text = "Rotate Right"
        '
        'mIRotateLeft
        '
        Me.mIRotateLeft.Name = "mIRotateLeft"
        Me.mIRotateLeft.Size = New System.Drawing.Size(150, 22)
        Me.mIRotateLeft.Text = "Rotate Left"
        '
        'miRotate180
        '
        Me.miRotate180.Name = "miRotate180"
        Me.miRotate180.Size = New System.Drawing.Size(150, 22)
        Me.miRotate180.Text = "Rotate 180"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(147, 6)
        '
        'miDeskew
        '
        Me.miDeskew.Name = "miDeskew"
        Me.miDeskew.Size = New System.Drawing.Size(150, 22)
        Me.miDeskew.Text = "Deskew Image"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbbScan, Me.tbtScanner, Me.tbbPickScanner, Me.ToolStripSeparator3, Me.tbbAdvanced, Me.ToolStripSeparator1, Me.tsmImageTools, Me.tbbSlideshow, Me.ToolStripSeparator2, Me.tbbRemoveUnusable, Me.tbbProcessBatch, Me.ToolStripSeparator4, Me.tbbScanFromFolder, Me.tslUsers, Me.tscUsers})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1188, 25)
        Me.ToolStrip1.TabIndex = 51
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tbbScan
        '
        Me.tbbScan.Image = CType(resources.GetObject("tbbScan.Image"), System.Drawing.Image)
        Me.tbbScan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbScan.Name = "tbbScan"
        Me.tbbScan.Size = New System.Drawing.Size(52, 22)
        Me.tbbScan.Text = "Scan"
        '
        'tbtScanner
        '
        Me.tbtScanner.Name = "tbtScanner"
        Me.tbtScanner.ReadOnly = True
        Me.tbtScanner.Size = New System.Drawing.Size(160, 25)
        Me.tbtScanner.TextBox.MinimumSize = New System.Drawing.Size(160, 0)
        '
        'tbbPickScanner
        '
        Me.tbbPickScanner.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tbbPickScanner.Image = CType(resources.GetObject("tbbPickScanner.Image"), System.Drawing.Image)
        Me.tbbPickScanner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbPickScanner.Name = "tbbPickScanner"
        Me.tbbPickScanner.Size = New System.Drawing.Size(23, 22)
        Me.tbbPickScanner.Text = "..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tbbAdvanced
        '
        Me.tbbAdvanced.CheckOnClick = True
        Me.tbbAdvanced.Image = CType(resources.GetObject("tbbAdvanced.Image"), System.Drawing.Image)
        Me.tbbAdvanced.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbAdvanced.Name = "tbbAdvanced"
        Me.tbbAdvanced.Size = New System.Drawing.Size(151, 22)
        Me.tbbAdvanced.Text = "Use Advanced Interface"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsmImageTools
        '
        Me.tsmImageTools.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsmImageTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbbRotateRight, Me.tbbRotateLeft, Me.tbbRotate180, Me.ToolStripMenuItem2, Me.DeskewImageToolStripMenuItem})
        Me.tsmImageTools.Image = CType(resources.GetObject("tsmImageTools.Image"), System.Drawing.Image)
        Me.tsmImageTools.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsmImageTools.Name = "tsmImageTools"
        Me.tsmImageTools.Size = New System.Drawing.Size(85, 22)
        Me.tsmImageTools.Text = "Image Tools"
        '
        'tbbRotateRight
        '
        Me.tbbRotateRight.Name = "tbbRotateRight"
        Me.tbbRotateRight.Size = New System.Drawing.Size(150, 22)
        Me.tbbRotateRight.Text = "Rotate Right"
        '
        'tbbRotateLeft
        '
        Me.tbbRotateLeft.Name = "tbbRotateLeft"
        Me.tbbRotateLeft.Size = New System.Drawing.Size(150, 22)
        Me.tbbRotateLeft.Text = "Rotate Left"
        '
        'tbbRotate180
        '
        Me.tbbRotate180.Name = "tbbRotate180"
        Me.tbbRotate180.Size = New System.Drawing.Size(150, 22)
        Me.tbbRotate180.Text = "Rotate 180"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(147, 6)
        '
        'DeskewImageToolStripMenuItem
        '
        Me.DeskewImageToolStripMenuItem.Name = "DeskewImageToolStripMenuItem"
        Me.DeskewImageToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DeskewImageToolStripMenuItem.Text = "Deskew Image"
        '
        'tbbSlideshow
        '
        Me.tbbSlideshow.Image = CType(resources.GetObject("tbbSlideshow.Image"), System.Drawing.Image)
        Me.tbbSlideshow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbSlideshow.Name = "tbbSlideshow"
        Me.tbbSlideshow.Size = New System.Drawing.Size(80, 22)
        Me.tbbSlideshow.Text = "Slideshow"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbbRemoveUnusable
        '
        Me.tbbRemoveUnusable.Image = CType(resources.GetObject("tbbRemoveUnusable.Image"), System.Drawing.Image)
        Me.tbbRemoveUnusable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbRemoveUnusable.Name = "tbbRemoveUnusable"
        Me.tbbRemoveUnusable.Size = New System.Drawing.Size(122, 22)
        Me.tbbRemoveUnusable.Text = "Remove Unusable"
        '
        'tbbProcessBatch
        '
        Me.tbbProcessBatch.Image = CType(resources.GetObject("tbbProcessBatch.Image"), System.Drawing.Image)
        Me.tbbProcessBatch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbProcessBatch.Name = "tbbProcessBatch"
        Me.tbbProcessBatch.Size = New System.Drawing.Size(100, 22)
        Me.tbbProcessBatch.Text = "Process Batch"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tbbScanFromFolder
        '
        Me.tbbScanFromFolder.CheckOnClick = True
        Me.tbbScanFromFolder.Image = CType(resources.GetObject("tbbScanFromFolder.Image"), System.Drawing.Image)
        Me.tbbScanFromFolder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbbScanFromFolder.Name = "tbbScanFromFolder"
        Me.tbbScanFromFolder.Size = New System.Drawing.Size(121, 22)
        Me.tbbScanFromFolder.Text = "Use Folder Source"
        Me.tbbScanFromFolder.Visible = False
        '
        'tslUsers
        '
        Me.tslUsers.Name = "tslUsers"
        Me.tslUsers.Size = New System.Drawing.Size(33, 22)
        Me.tslUsers.Text = "User:"
        '
        'tscUsers
        '
        Me.tscUsers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscUsers.Name = "tscUsers"
        Me.tscUsers.Size = New System.Drawing.Size(120, 25)
        '
        'pnlStatus
        '
        Me.pnlStatus.Controls.Add(Me.lblProgress)
        Me.pnlStatus.Controls.Add(Me.ProcessProgress)
        Me.pnlStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatus.Location = New System.Drawing.Point(0, 656)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(1188, 36)
        Me.pnlStatus.TabIndex = 52
        Me.pnlStatus.Visible = False
        '
        'lblProgress
        '
        Me.lblProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgress.Location = New System.Drawing.Point(385, 11)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(791, 18)
        Me.lblProgress.TabIndex = 1
        '
        'ProcessProgress
        '
        Me.ProcessProgress.Location = New System.Drawing.Point(12, 6)
        Me.ProcessProgress.Name = "ProcessProgress"
        Me.ProcessProgress.Size = New System.Drawing.Size(367, 23)
        Me.ProcessProgress.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.headThumbs)
        Me.Panel1.Controls.Add(Me.headBatch)
        Me.Panel1.Controls.Add(Me.headPage)
        Me.Panel1.Controls.Add(Me.lvwExceptions)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1188, 656)
        Me.Panel1.TabIndex = 53
        '
        'ScanTreeContextMenuStrip
        '
        Me.ScanTreeContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AssignToolStripMenuItem})
        Me.ScanTreeContextMenuStrip.Name = "ScanTreeContextMenuStrip"
        Me.ScanTreeContextMenuStrip.Size = New System.Drawing.Size(119, 26)
        '
        'AssignToolStripMenuItem
        '
        Me.AssignToolStripMenuItem.Name = "AssignToolStripMenuItem"
        Me.AssignToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.AssignToolStripMenuItem.Text = "Assign..."
        '
        'frmBatchScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1188, 692)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlStatus)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmBatchScan"
        Me.Text = "Batch Scan"
        Me.headBatch.ResumeLayout(False)
        Me.headPage.ResumeLayout(False)
        Me.headThumbs.ResumeLayout(False)
        Me.mnuImageContext.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnlStatus.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ScanTreeContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
