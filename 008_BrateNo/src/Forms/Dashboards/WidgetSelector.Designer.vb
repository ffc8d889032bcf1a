Namespace BrateNo.Forms.Dashboards
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WidgetSelector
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
        Me.SplitContainerSelector = New System.Windows.Forms.SplitContainer()
        Me.ListBoxCategories = New System.Windows.Forms.ListBox()
        Me.SplitContainerDisplay = New System.Windows.Forms.SplitContainer()
        Me.ListBoxWidgets = New System.Windows.Forms.ListBox()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonAddWidget = New System.Windows.Forms.Button()
        CType(Me.SplitContainerSelector, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSelector.Panel1.SuspendLayout()
        Me.SplitContainerSelector.Panel2.SuspendLayout()
        Me.SplitContainerSelector.SuspendLayout()
        CType(Me.SplitContainerDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerDisplay.Panel1.SuspendLayout()
        Me.SplitContainerDisplay.Panel2.SuspendLayout()
        Me.SplitContainerDisplay.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainerSelector
        '
        Me.SplitContainerSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerSelector.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerSelector.IsSplitterFixed = True
        Me.SplitContainerSelector.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerSelector.Name = "SplitContainerSelector"
        '
        'SplitContainerSelector.Panel1
        '
        Me.SplitContainerSelector.Panel1.Controls.Add(Me.ListBoxCategories)
        '
        'SplitContainerSelector.Panel2
        '
        Me.SplitContainerSelector.Panel2.Controls.Add(Me.SplitContainerDisplay)
        Me.SplitContainerSelector.Size = New System.Drawing.Size(472, 298)
        Me.SplitContainerSelector.SplitterDistance = 194
        Me.SplitContainerSelector.TabIndex = 0
        '
        'ListBoxCategories
        '
        Me.ListBoxCategories.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBoxCategories.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxCategories.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxCategories.FormattingEnabled = True
        Me.ListBoxCategories.ItemHeight = 24
        Me.ListBoxCategories.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxCategories.Name = "ListBoxCategories"
        Me.ListBoxCategories.Size = New System.Drawing.Size(194, 298)
        Me.ListBoxCategories.TabIndex = 0
        '
        'SplitContainerDisplay
        '
        Me.SplitContainerDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerDisplay.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerDisplay.Name = "SplitContainerDisplay"
        Me.SplitContainerDisplay.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerDisplay.Panel1
        '
        Me.SplitContainerDisplay.Panel1.Controls.Add(Me.ListBoxWidgets)
        '
        'SplitContainerDisplay.Panel2
        '
        Me.SplitContainerDisplay.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainerDisplay.Panel2.Controls.Add(Me.ButtonClose)
        Me.SplitContainerDisplay.Panel2.Controls.Add(Me.ButtonAddWidget)
        Me.SplitContainerDisplay.Size = New System.Drawing.Size(274, 298)
        Me.SplitContainerDisplay.SplitterDistance = 264
        Me.SplitContainerDisplay.TabIndex = 0
        '
        'ListBoxWidgets
        '
        Me.ListBoxWidgets.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBoxWidgets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBoxWidgets.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBoxWidgets.FormattingEnabled = True
        Me.ListBoxWidgets.ItemHeight = 20
        Me.ListBoxWidgets.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxWidgets.Name = "ListBoxWidgets"
        Me.ListBoxWidgets.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBoxWidgets.Size = New System.Drawing.Size(274, 264)
        Me.ListBoxWidgets.TabIndex = 1
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(196, 4)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonAddWidget
        '
        Me.ButtonAddWidget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddWidget.Enabled = False
        Me.ButtonAddWidget.Location = New System.Drawing.Point(64, 4)
        Me.ButtonAddWidget.Name = "ButtonAddWidget"
        Me.ButtonAddWidget.Size = New System.Drawing.Size(130, 23)
        Me.ButtonAddWidget.TabIndex = 2
        Me.ButtonAddWidget.Text = "Add Selected Widgets"
        Me.ButtonAddWidget.UseVisualStyleBackColor = True
        '
        'WidgetSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(472, 298)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainerSelector)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "WidgetSelector"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Widget Selector"
        Me.SplitContainerSelector.Panel1.ResumeLayout(False)
        Me.SplitContainerSelector.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerSelector, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSelector.ResumeLayout(False)
        Me.SplitContainerDisplay.Panel1.ResumeLayout(False)
        Me.SplitContainerDisplay.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerDisplay.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerSelector As System.Windows.Forms.SplitContainer
    Friend WithEvents ListBoxCategories As System.Windows.Forms.ListBox
    Friend WithEvents SplitContainerDisplay As System.Windows.Forms.SplitContainer
    Friend WithEvents ListBoxWidgets As System.Windows.Forms.ListBox
    Friend WithEvents ButtonAddWidget As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
End Namespace
