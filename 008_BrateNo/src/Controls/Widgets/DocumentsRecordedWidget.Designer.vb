Namespace BrateNo.Controls.Widgets
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DocumentsRecordedWidget
    Inherits Controls.Core.AWidget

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
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ComboBoxFilterTypes = New System.Windows.Forms.ComboBox()
        Me.LabelUpdatedOn = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxSourceFilter = New System.Windows.Forms.ComboBox()
        Me.LabelCount = New System.Windows.Forms.Label()
        Me.ComboBoxInstrumentFilter = New System.Windows.Forms.ComboBox()
        Me.ComboBoxSelectedFilter = New System.Windows.Forms.ComboBox()
        Me.ComboBoxDateFilter = New System.Windows.Forms.ComboBox()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PanelView.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelView
        '
        Me.PanelView.AutoScroll = True
        Me.PanelView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelView.Controls.Add(Me.LayoutControl1)
        Me.PanelView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelView.Location = New System.Drawing.Point(0, 0)
        Me.PanelView.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelView.Name = "PanelView"
        Me.PanelView.Size = New System.Drawing.Size(300, 330)
        Me.PanelView.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.Panel1)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(539, 65, 369, 350)
        Me.LayoutControl1.OptionsView.UseDefaultDragAndDropRendering = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(298, 328)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(274, 304)
        Me.Panel1.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.ComboBoxFilterTypes)
        Me.Panel2.Controls.Add(Me.LabelUpdatedOn)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ComboBoxSourceFilter)
        Me.Panel2.Controls.Add(Me.LabelCount)
        Me.Panel2.Controls.Add(Me.ComboBoxInstrumentFilter)
        Me.Panel2.Controls.Add(Me.ComboBoxSelectedFilter)
        Me.Panel2.Controls.Add(Me.ComboBoxDateFilter)
        Me.Panel2.Location = New System.Drawing.Point(27, 27)
        Me.Panel2.MaximumSize = New System.Drawing.Size(220, 250)
        Me.Panel2.MinimumSize = New System.Drawing.Size(220, 250)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(220, 250)
        Me.Panel2.TabIndex = 0
        '
        'ComboBoxFilterTypes
        '
        Me.ComboBoxFilterTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFilterTypes.FormattingEnabled = True
        Me.ComboBoxFilterTypes.Location = New System.Drawing.Point(4, 25)
        Me.ComboBoxFilterTypes.Name = "ComboBoxFilterTypes"
        Me.ComboBoxFilterTypes.Size = New System.Drawing.Size(213, 21)
        Me.ComboBoxFilterTypes.TabIndex = 8
        '
        'LabelUpdatedOn
        '
        Me.LabelUpdatedOn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelUpdatedOn.Location = New System.Drawing.Point(68, 229)
        Me.LabelUpdatedOn.Name = "LabelUpdatedOn"
        Me.LabelUpdatedOn.Size = New System.Drawing.Size(143, 13)
        Me.LabelUpdatedOn.TabIndex = 7
        Me.LabelUpdatedOn.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(4, 205)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(213, 23)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Documents Recorded"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBoxSourceFilter
        '
        Me.ComboBoxSourceFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSourceFilter.FormattingEnabled = True
        Me.ComboBoxSourceFilter.Location = New System.Drawing.Point(4, 88)
        Me.ComboBoxSourceFilter.Name = "ComboBoxSourceFilter"
        Me.ComboBoxSourceFilter.Size = New System.Drawing.Size(213, 21)
        Me.ComboBoxSourceFilter.TabIndex = 5
        '
        'LabelCount
        '
        Me.LabelCount.Font = New System.Drawing.Font("Tahoma", 33.0!, System.Drawing.FontStyle.Bold)
        Me.LabelCount.Location = New System.Drawing.Point(12, 112)
        Me.LabelCount.Name = "LabelCount"
        Me.LabelCount.Size = New System.Drawing.Size(197, 93)
        Me.LabelCount.TabIndex = 4
        Me.LabelCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBoxInstrumentFilter
        '
        Me.ComboBoxInstrumentFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxInstrumentFilter.FormattingEnabled = True
        Me.ComboBoxInstrumentFilter.Location = New System.Drawing.Point(4, 67)
        Me.ComboBoxInstrumentFilter.Name = "ComboBoxInstrumentFilter"
        Me.ComboBoxInstrumentFilter.Size = New System.Drawing.Size(213, 21)
        Me.ComboBoxInstrumentFilter.TabIndex = 2
        '
        'ComboBoxSelectedFilter
        '
        Me.ComboBoxSelectedFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSelectedFilter.FormattingEnabled = True
        Me.ComboBoxSelectedFilter.Location = New System.Drawing.Point(4, 46)
        Me.ComboBoxSelectedFilter.Name = "ComboBoxSelectedFilter"
        Me.ComboBoxSelectedFilter.Size = New System.Drawing.Size(213, 21)
        Me.ComboBoxSelectedFilter.TabIndex = 1
        '
        'ComboBoxDateFilter
        '
        Me.ComboBoxDateFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDateFilter.FormattingEnabled = True
        Me.ComboBoxDateFilter.Location = New System.Drawing.Point(4, 4)
        Me.ComboBoxDateFilter.Name = "ComboBoxDateFilter"
        Me.ComboBoxDateFilter.Size = New System.Drawing.Size(213, 21)
        Me.ComboBoxDateFilter.TabIndex = 0
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(298, 328)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.Panel1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(278, 308)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Max headlines to show:"
        '
        'Appearance
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        '
        'DocumentsRecordedWidget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelView)
        Me.Name = "DocumentsRecordedWidget"
        Me.Size = New System.Drawing.Size(300, 330)
        Me.PanelView.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelView As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LabelCount As System.Windows.Forms.Label
    Friend WithEvents ComboBoxInstrumentFilter As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxSelectedFilter As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxDateFilter As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxSourceFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelUpdatedOn As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFilterTypes As System.Windows.Forms.ComboBox

End Class
End Namespace
