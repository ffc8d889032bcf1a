Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HistoricalIndexForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HistoricalIndexForm))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DocSearchPanel = New System.Windows.Forms.Panel()
        Me.NoMatchesLabel = New System.Windows.Forms.Label()
        Me.DocumentNumberTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BookPageLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.VolCertLabel = New System.Windows.Forms.Label()
        Me.VolCertComboBox = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PageTextBox = New System.Windows.Forms.TextBox()
        Me.PageLabel = New System.Windows.Forms.Label()
        Me.BookLabel = New System.Windows.Forms.Label()
        Me.BookComboBox = New System.Windows.Forms.ComboBox()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SelectorFlowPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.CurrentListingListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageControl = New BrateNo.DocImageControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.tbbPrint = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.DocSearchPanel.SuspendLayout()
        Me.BookPageLayoutPanel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 31)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DocSearchPanel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Panel1MinSize = 300
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ImageControl)
        Me.SplitContainer1.Size = New System.Drawing.Size(963, 576)
        Me.SplitContainer1.SplitterDistance = 300
        Me.SplitContainer1.TabIndex = 0
        '
        'DocSearchPanel
        '
        Me.DocSearchPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DocSearchPanel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DocSearchPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DocSearchPanel.Controls.Add(Me.NoMatchesLabel)
        Me.DocSearchPanel.Controls.Add(Me.DocumentNumberTextBox)
        Me.DocSearchPanel.Controls.Add(Me.Label2)
        Me.DocSearchPanel.Controls.Add(Me.BookPageLayoutPanel)
        Me.DocSearchPanel.Controls.Add(Me.SearchButton)
        Me.DocSearchPanel.Controls.Add(Me.ClearButton)
        Me.DocSearchPanel.Location = New System.Drawing.Point(3, 440)
        Me.DocSearchPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.DocSearchPanel.Name = "DocSearchPanel"
        Me.DocSearchPanel.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.DocSearchPanel.Size = New System.Drawing.Size(295, 136)
        Me.DocSearchPanel.TabIndex = 3
        '
        'NoMatchesLabel
        '
        Me.NoMatchesLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NoMatchesLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoMatchesLabel.ForeColor = System.Drawing.Color.Maroon
        Me.NoMatchesLabel.Location = New System.Drawing.Point(-1, 113)
        Me.NoMatchesLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.NoMatchesLabel.Name = "NoMatchesLabel"
        Me.NoMatchesLabel.Size = New System.Drawing.Size(294, 13)
        Me.NoMatchesLabel.TabIndex = 29
        Me.NoMatchesLabel.Text = "No Matches Found"
        Me.NoMatchesLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.NoMatchesLabel.Visible = False
        '
        'DocumentNumberTextBox
        '
        Me.DocumentNumberTextBox.Location = New System.Drawing.Point(6, 81)
        Me.DocumentNumberTextBox.MaxLength = 20
        Me.DocumentNumberTextBox.Name = "DocumentNumberTextBox"
        Me.DocumentNumberTextBox.Size = New System.Drawing.Size(113, 20)
        Me.DocumentNumberTextBox.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 67)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Document #:"
        '
        'BookPageLayoutPanel
        '
        Me.BookPageLayoutPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BookPageLayoutPanel.BackColor = System.Drawing.Color.Transparent
        Me.BookPageLayoutPanel.ColumnCount = 3
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.BookPageLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.BookPageLayoutPanel.Controls.Add(Me.VolCertLabel, 0, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.VolCertComboBox, 0, 2)
        Me.BookPageLayoutPanel.Controls.Add(Me.Label1, 0, 0)
        Me.BookPageLayoutPanel.Controls.Add(Me.PageTextBox, 2, 2)
        Me.BookPageLayoutPanel.Controls.Add(Me.PageLabel, 2, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.BookLabel, 1, 1)
        Me.BookPageLayoutPanel.Controls.Add(Me.BookComboBox, 1, 2)
        Me.BookPageLayoutPanel.Location = New System.Drawing.Point(2, 0)
        Me.BookPageLayoutPanel.Name = "BookPageLayoutPanel"
        Me.BookPageLayoutPanel.RowCount = 3
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.BookPageLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.BookPageLayoutPanel.Size = New System.Drawing.Size(291, 64)
        Me.BookPageLayoutPanel.TabIndex = 4
        '
        'VolCertLabel
        '
        Me.VolCertLabel.AutoSize = True
        Me.VolCertLabel.Location = New System.Drawing.Point(0, 20)
        Me.VolCertLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.VolCertLabel.Name = "VolCertLabel"
        Me.VolCertLabel.Size = New System.Drawing.Size(45, 13)
        Me.VolCertLabel.TabIndex = 24
        Me.VolCertLabel.Text = "Volume:"
        '
        'VolCertComboBox
        '
        Me.VolCertComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.VolCertComboBox.Location = New System.Drawing.Point(3, 39)
        Me.VolCertComboBox.MaxLength = 10
        Me.VolCertComboBox.Name = "VolCertComboBox"
        Me.VolCertComboBox.Size = New System.Drawing.Size(90, 21)
        Me.VolCertComboBox.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BookPageLayoutPanel.SetColumnSpan(Me.Label1, 3)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 17)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Document Search"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PageTextBox
        '
        Me.PageTextBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.PageTextBox.Location = New System.Drawing.Point(196, 39)
        Me.PageTextBox.MaxLength = 10
        Me.PageTextBox.Name = "PageTextBox"
        Me.PageTextBox.Size = New System.Drawing.Size(92, 20)
        Me.PageTextBox.TabIndex = 7
        '
        'PageLabel
        '
        Me.PageLabel.AutoSize = True
        Me.PageLabel.Location = New System.Drawing.Point(193, 20)
        Me.PageLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.PageLabel.Name = "PageLabel"
        Me.PageLabel.Size = New System.Drawing.Size(35, 13)
        Me.PageLabel.TabIndex = 6
        Me.PageLabel.Text = "Page:"
        '
        'BookLabel
        '
        Me.BookLabel.AutoSize = True
        Me.BookLabel.Location = New System.Drawing.Point(96, 20)
        Me.BookLabel.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.BookLabel.Name = "BookLabel"
        Me.BookLabel.Size = New System.Drawing.Size(35, 13)
        Me.BookLabel.TabIndex = 4
        Me.BookLabel.Text = "Book:"
        '
        'BookComboBox
        '
        Me.BookComboBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.BookComboBox.Location = New System.Drawing.Point(99, 39)
        Me.BookComboBox.MaxLength = 30
        Me.BookComboBox.Name = "BookComboBox"
        Me.BookComboBox.Size = New System.Drawing.Size(91, 21)
        Me.BookComboBox.TabIndex = 5
        '
        'SearchButton
        '
        Me.SearchButton.Location = New System.Drawing.Point(210, 79)
        Me.SearchButton.Name = "SearchButton"
        Me.SearchButton.Size = New System.Drawing.Size(80, 23)
        Me.SearchButton.TabIndex = 25
        Me.SearchButton.Text = "Search"
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(128, 79)
        Me.ClearButton.Name = "ClearButton"
        Me.ClearButton.Size = New System.Drawing.Size(80, 23)
        Me.ClearButton.TabIndex = 28
        Me.ClearButton.Text = "Clear"
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.SelectorFlowPanel, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CurrentListingListView, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(301, 440)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'SelectorFlowPanel
        '
        Me.SelectorFlowPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SelectorFlowPanel.AutoSize = True
        Me.SelectorFlowPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SelectorFlowPanel.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.SelectorFlowPanel.Location = New System.Drawing.Point(0, 0)
        Me.SelectorFlowPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.SelectorFlowPanel.Name = "SelectorFlowPanel"
        Me.SelectorFlowPanel.Size = New System.Drawing.Size(301, 0)
        Me.SelectorFlowPanel.TabIndex = 0
        '
        'CurrentListingListView
        '
        Me.CurrentListingListView.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.CurrentListingListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.CurrentListingListView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CurrentListingListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CurrentListingListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentListingListView.FullRowSelect = True
        Me.CurrentListingListView.GridLines = True
        Me.CurrentListingListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.CurrentListingListView.HideSelection = False
        Me.CurrentListingListView.Location = New System.Drawing.Point(3, 3)
        Me.CurrentListingListView.MultiSelect = False
        Me.CurrentListingListView.Name = "CurrentListingListView"
        Me.CurrentListingListView.Size = New System.Drawing.Size(295, 434)
        Me.CurrentListingListView.TabIndex = 1
        Me.CurrentListingListView.UseCompatibleStateImageBehavior = False
        Me.CurrentListingListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 273
        '
        'ImageControl
        '
        Me.ImageControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageControl.Location = New System.Drawing.Point(0, 0)
        Me.ImageControl.Name = "ImageControl"
        Me.ImageControl.ShowTransparentRedactions = False
        Me.ImageControl.Size = New System.Drawing.Size(659, 576)
        Me.ImageControl.SolidRedactionBrush = New Atalasoft.Annotate.AnnotationBrush(System.Drawing.Color.Black)
        Me.ImageControl.TabIndex = 1
        Me.ImageControl.TransparentRedactionBrush = New Atalasoft.Annotate.AnnotationBrush(System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer)))
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(963, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 607)
        Me.barDockControlBottom.Size = New System.Drawing.Size(963, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 576)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(963, 31)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 576)
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tbbPrint})
        Me.BarManager1.MaxItemId = 2
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 1"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.tbbPrint, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar1.OptionsBar.AllowRename = True
        Me.Bar1.Text = "Custom 1"
        '
        'tbbPrint
        '
        Me.tbbPrint.Caption = "Print"
        Me.tbbPrint.Glyph = My.Resources.Resources.print
        Me.tbbPrint.Hint = "Print"
        Me.tbbPrint.Id = 12
        Me.tbbPrint.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys))
        Me.tbbPrint.MergeOrder = 50
        Me.tbbPrint.Name = "tbbPrint"
        '
        'HistoricalIndexForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(963, 607)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HistoricalIndexForm"
        Me.Text = "Historical Index"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.DocSearchPanel.ResumeLayout(False)
        Me.DocSearchPanel.PerformLayout()
        Me.BookPageLayoutPanel.ResumeLayout(False)
        Me.BookPageLayoutPanel.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SelectorFlowPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ImageControl As BrateNo.DocImageControl
    Friend WithEvents CurrentListingListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents tbbPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DocSearchPanel As System.Windows.Forms.Panel
    Friend WithEvents BookPageLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VolCertLabel As System.Windows.Forms.Label
    Friend WithEvents VolCertComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PageLabel As System.Windows.Forms.Label
    Friend WithEvents BookLabel As System.Windows.Forms.Label
    Friend WithEvents BookComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents DocumentNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents NoMatchesLabel As Windows.Forms.Label
End Class
End Namespace
