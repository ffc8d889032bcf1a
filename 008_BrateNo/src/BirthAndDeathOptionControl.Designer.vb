Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BirthAndDeathOptionControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.BirthPaperFormatPictureBox = New System.Windows.Forms.PictureBox()
        Me.BirthLastInBatchTextBox = New System.Windows.Forms.TextBox()
        Me.BirthLifetimeLimitTextBox = New System.Windows.Forms.TextBox()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.BirthNumberFormatTextBox = New System.Windows.Forms.TextBox()
        Me.BirthNextAvailableTextBox = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.BirthApplyNumberCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.OptionHeader16 = New BrateNo.OptionHeader()
        Me.BirthDeathGroupBox = New System.Windows.Forms.GroupBox()
        Me.DeathDepartmentComboBox = New System.Windows.Forms.ComboBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.BirthDepartmentComboBox = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.DeathInstrumentComboBox = New System.Windows.Forms.ComboBox()
        Me.BirthInstrumentComboBox = New System.Windows.Forms.ComboBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.toolTipNumber = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox16.SuspendLayout()
        CType(Me.BirthPaperFormatPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BirthDeathGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.BirthPaperFormatPictureBox)
        Me.GroupBox16.Controls.Add(Me.BirthLastInBatchTextBox)
        Me.GroupBox16.Controls.Add(Me.BirthLifetimeLimitTextBox)
        Me.GroupBox16.Controls.Add(Me.Label146)
        Me.GroupBox16.Controls.Add(Me.Label147)
        Me.GroupBox16.Controls.Add(Me.BirthNumberFormatTextBox)
        Me.GroupBox16.Controls.Add(Me.BirthNextAvailableTextBox)
        Me.GroupBox16.Controls.Add(Me.Label149)
        Me.GroupBox16.Controls.Add(Me.BirthApplyNumberCheckBox)
        Me.GroupBox16.Controls.Add(Me.Label148)
        Me.GroupBox16.Location = New System.Drawing.Point(324, 66)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(298, 166)
        Me.GroupBox16.TabIndex = 86
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Birth Copy Setup"
        '
        'BirthPaperFormatPictureBox
        '
        Me.BirthPaperFormatPictureBox.Image = My.Resources.Resources.info_16
        Me.BirthPaperFormatPictureBox.Location = New System.Drawing.Point(271, 54)
        Me.BirthPaperFormatPictureBox.Name = "BirthPaperFormatPictureBox"
        Me.BirthPaperFormatPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.BirthPaperFormatPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.BirthPaperFormatPictureBox.TabIndex = 477
        Me.BirthPaperFormatPictureBox.TabStop = False
        '
        'BirthLastInBatchTextBox
        '
        Me.BirthLastInBatchTextBox.Location = New System.Drawing.Point(174, 130)
        Me.BirthLastInBatchTextBox.Name = "BirthLastInBatchTextBox"
        Me.BirthLastInBatchTextBox.Size = New System.Drawing.Size(95, 20)
        Me.BirthLastInBatchTextBox.TabIndex = 4
        '
        'BirthLifetimeLimitTextBox
        '
        Me.BirthLifetimeLimitTextBox.Location = New System.Drawing.Point(174, 23)
        Me.BirthLifetimeLimitTextBox.Name = "BirthLifetimeLimitTextBox"
        Me.BirthLifetimeLimitTextBox.Size = New System.Drawing.Size(95, 20)
        Me.BirthLifetimeLimitTextBox.TabIndex = 0
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(15, 26)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(138, 13)
        Me.Label146.TabIndex = 85
        Me.Label146.Text = "Lifetime limit for birth copies:"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(15, 86)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(115, 13)
        Me.Label147.TabIndex = 469
        Me.Label147.Text = "Next available number:"
        '
        'BirthNumberFormatTextBox
        '
        Me.BirthNumberFormatTextBox.Location = New System.Drawing.Point(174, 53)
        Me.BirthNumberFormatTextBox.Name = "BirthNumberFormatTextBox"
        Me.BirthNumberFormatTextBox.Size = New System.Drawing.Size(95, 20)
        Me.BirthNumberFormatTextBox.TabIndex = 1
        '
        'BirthNextAvailableTextBox
        '
        Me.BirthNextAvailableTextBox.Location = New System.Drawing.Point(174, 83)
        Me.BirthNextAvailableTextBox.Name = "BirthNextAvailableTextBox"
        Me.BirthNextAvailableTextBox.Size = New System.Drawing.Size(95, 20)
        Me.BirthNextAvailableTextBox.TabIndex = 2
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(15, 56)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(148, 13)
        Me.Label149.TabIndex = 474
        Me.Label149.Text = "Security paper number format:"
        '
        'BirthApplyNumberCheckBox
        '
        Me.BirthApplyNumberCheckBox.AutoSize = True
        Me.BirthApplyNumberCheckBox.Location = New System.Drawing.Point(174, 107)
        Me.BirthApplyNumberCheckBox.Name = "BirthApplyNumberCheckBox"
        Me.BirthApplyNumberCheckBox.Size = New System.Drawing.Size(92, 17)
        Me.BirthApplyNumberCheckBox.TabIndex = 3
        Me.BirthApplyNumberCheckBox.Text = "Apply Number"
        Me.BirthApplyNumberCheckBox.UseVisualStyleBackColor = True
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(15, 133)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(145, 13)
        Me.Label148.TabIndex = 472
        Me.Label148.Text = "Last number in current batch:"
        '
        'OptionHeader16
        '
        Me.OptionHeader16.Caption = "Setup options"
        Me.OptionHeader16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader16.Location = New System.Drawing.Point(9, 19)
        Me.OptionHeader16.Name = "OptionHeader16"
        Me.OptionHeader16.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader16.TabIndex = 87
        '
        'BirthDeathGroupBox
        '
        Me.BirthDeathGroupBox.Controls.Add(Me.DeathDepartmentComboBox)
        Me.BirthDeathGroupBox.Controls.Add(Me.Label152)
        Me.BirthDeathGroupBox.Controls.Add(Me.BirthDepartmentComboBox)
        Me.BirthDeathGroupBox.Controls.Add(Me.Label116)
        Me.BirthDeathGroupBox.Controls.Add(Me.DeathInstrumentComboBox)
        Me.BirthDeathGroupBox.Controls.Add(Me.BirthInstrumentComboBox)
        Me.BirthDeathGroupBox.Controls.Add(Me.Label115)
        Me.BirthDeathGroupBox.Controls.Add(Me.Label114)
        Me.BirthDeathGroupBox.Location = New System.Drawing.Point(15, 66)
        Me.BirthDeathGroupBox.Name = "BirthDeathGroupBox"
        Me.BirthDeathGroupBox.Size = New System.Drawing.Size(284, 202)
        Me.BirthDeathGroupBox.TabIndex = 85
        Me.BirthDeathGroupBox.TabStop = False
        Me.BirthDeathGroupBox.Text = "Birth && Death"
        '
        'DeathDepartmentComboBox
        '
        Me.DeathDepartmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DeathDepartmentComboBox.FormattingEnabled = True
        Me.DeathDepartmentComboBox.Location = New System.Drawing.Point(34, 125)
        Me.DeathDepartmentComboBox.Name = "DeathDepartmentComboBox"
        Me.DeathDepartmentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.DeathDepartmentComboBox.TabIndex = 2
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(26, 109)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(97, 13)
        Me.Label152.TabIndex = 91
        Me.Label152.Text = "Death Department:"
        '
        'BirthDepartmentComboBox
        '
        Me.BirthDepartmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BirthDepartmentComboBox.FormattingEnabled = True
        Me.BirthDepartmentComboBox.Location = New System.Drawing.Point(34, 37)
        Me.BirthDepartmentComboBox.Name = "BirthDepartmentComboBox"
        Me.BirthDepartmentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.BirthDepartmentComboBox.TabIndex = 0
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(26, 21)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(89, 13)
        Me.Label116.TabIndex = 89
        Me.Label116.Text = "Birth Department:"
        '
        'DeathInstrumentComboBox
        '
        Me.DeathInstrumentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DeathInstrumentComboBox.FormattingEnabled = True
        Me.DeathInstrumentComboBox.Location = New System.Drawing.Point(34, 168)
        Me.DeathInstrumentComboBox.Name = "DeathInstrumentComboBox"
        Me.DeathInstrumentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.DeathInstrumentComboBox.TabIndex = 3
        '
        'BirthInstrumentComboBox
        '
        Me.BirthInstrumentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BirthInstrumentComboBox.FormattingEnabled = True
        Me.BirthInstrumentComboBox.Location = New System.Drawing.Point(34, 81)
        Me.BirthInstrumentComboBox.Name = "BirthInstrumentComboBox"
        Me.BirthInstrumentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.BirthInstrumentComboBox.TabIndex = 1
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(26, 152)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(128, 13)
        Me.Label115.TabIndex = 87
        Me.Label115.Text = "Death Instrument Default:"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(26, 65)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(120, 13)
        Me.Label114.TabIndex = 86
        Me.Label114.Text = "Birth Instrument Default:"
        '
        'toolTipNumber
        '
        Me.toolTipNumber.IsBalloon = True
        Me.toolTipNumber.OwnerDraw = True
        Me.toolTipNumber.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.toolTipNumber.ToolTipTitle = "Example using current format:"
        '
        'BirthAndDeathOptionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.OptionHeader16)
        Me.Controls.Add(Me.BirthDeathGroupBox)
        Me.Name = "BirthAndDeathOptionControl"
        Me.Size = New System.Drawing.Size(666, 381)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.BirthPaperFormatPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BirthDeathGroupBox.ResumeLayout(False)
        Me.BirthDeathGroupBox.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents BirthPaperFormatPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BirthLastInBatchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BirthLifetimeLimitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents BirthNumberFormatTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BirthNextAvailableTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents BirthApplyNumberCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents OptionHeader16 As BrateNo.OptionHeader
    Friend WithEvents BirthDeathGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DeathDepartmentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label152 As System.Windows.Forms.Label
    Friend WithEvents BirthDepartmentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents DeathInstrumentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BirthInstrumentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents toolTipNumber As System.Windows.Forms.ToolTip
End Class
End Namespace
