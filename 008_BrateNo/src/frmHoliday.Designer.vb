Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHoliday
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
        Me.NameLabel = New System.Windows.Forms.Label
        Me.NameTextBox = New System.Windows.Forms.TextBox
        Me.MonthLabel = New System.Windows.Forms.Label
        Me.MonthComboBox = New System.Windows.Forms.ComboBox
        Me.FixedDateRadioButton = New System.Windows.Forms.RadioButton
        Me.DayNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.WeekdayRadioButton = New System.Windows.Forms.RadioButton
        Me.WeekComboBox = New System.Windows.Forms.ComboBox
        Me.DayOfWeekComboBox = New System.Windows.Forms.ComboBox
        Me.OfMonthLabel = New System.Windows.Forms.Label
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelFormButton = New System.Windows.Forms.Button
        CType(Me.DayNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(12, 15)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(38, 13)
        Me.NameLabel.TabIndex = 0
        Me.NameLabel.Text = "Name:"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(90, 12)
        Me.NameTextBox.MaxLength = 30
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(220, 20)
        Me.NameTextBox.TabIndex = 1
        '
        'MonthLabel
        '
        Me.MonthLabel.AutoSize = True
        Me.MonthLabel.Location = New System.Drawing.Point(12, 44)
        Me.MonthLabel.Name = "MonthLabel"
        Me.MonthLabel.Size = New System.Drawing.Size(40, 13)
        Me.MonthLabel.TabIndex = 2
        Me.MonthLabel.Text = "Month:"
        '
        'MonthComboBox
        '
        Me.MonthComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MonthComboBox.FormattingEnabled = True
        Me.MonthComboBox.Location = New System.Drawing.Point(90, 40)
        Me.MonthComboBox.Name = "MonthComboBox"
        Me.MonthComboBox.Size = New System.Drawing.Size(120, 21)
        Me.MonthComboBox.TabIndex = 3
        '
        'FixedDateRadioButton
        '
        Me.FixedDateRadioButton.AutoSize = True
        Me.FixedDateRadioButton.Location = New System.Drawing.Point(15, 73)
        Me.FixedDateRadioButton.Name = "FixedDateRadioButton"
        Me.FixedDateRadioButton.Size = New System.Drawing.Size(46, 17)
        Me.FixedDateRadioButton.TabIndex = 4
        Me.FixedDateRadioButton.TabStop = True
        Me.FixedDateRadioButton.Text = "Day:"
        Me.FixedDateRadioButton.UseVisualStyleBackColor = True
        '
        'DayNumericUpDown
        '
        Me.DayNumericUpDown.Location = New System.Drawing.Point(90, 71)
        Me.DayNumericUpDown.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.DayNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DayNumericUpDown.Name = "DayNumericUpDown"
        Me.DayNumericUpDown.Size = New System.Drawing.Size(50, 20)
        Me.DayNumericUpDown.TabIndex = 5
        Me.DayNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'WeekdayRadioButton
        '
        Me.WeekdayRadioButton.AutoSize = True
        Me.WeekdayRadioButton.Location = New System.Drawing.Point(15, 102)
        Me.WeekdayRadioButton.Name = "WeekdayRadioButton"
        Me.WeekdayRadioButton.Size = New System.Drawing.Size(44, 17)
        Me.WeekdayRadioButton.TabIndex = 6
        Me.WeekdayRadioButton.Text = "The"
        Me.WeekdayRadioButton.UseVisualStyleBackColor = True
        '
        'WeekComboBox
        '
        Me.WeekComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WeekComboBox.FormattingEnabled = True
        Me.WeekComboBox.Items.AddRange(New Object() {"First", "Second", "Third", "Fourth", "Last"})
        Me.WeekComboBox.Location = New System.Drawing.Point(90, 100)
        Me.WeekComboBox.Name = "WeekComboBox"
        Me.WeekComboBox.Size = New System.Drawing.Size(70, 21)
        Me.WeekComboBox.TabIndex = 7
        '
        'DayOfWeekComboBox
        '
        Me.DayOfWeekComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DayOfWeekComboBox.FormattingEnabled = True
        Me.DayOfWeekComboBox.Location = New System.Drawing.Point(166, 100)
        Me.DayOfWeekComboBox.Name = "DayOfWeekComboBox"
        Me.DayOfWeekComboBox.Size = New System.Drawing.Size(90, 21)
        Me.DayOfWeekComboBox.TabIndex = 8
        '
        'OfMonthLabel
        '
        Me.OfMonthLabel.AutoSize = True
        Me.OfMonthLabel.Location = New System.Drawing.Point(262, 104)
        Me.OfMonthLabel.Name = "OfMonthLabel"
        Me.OfMonthLabel.Size = New System.Drawing.Size(50, 13)
        Me.OfMonthLabel.TabIndex = 9
        Me.OfMonthLabel.Text = "of month"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(154, 138)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 10
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelFormButton
        '
        Me.CancelFormButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelFormButton.Location = New System.Drawing.Point(235, 138)
        Me.CancelFormButton.Name = "CancelFormButton"
        Me.CancelFormButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelFormButton.TabIndex = 11
        Me.CancelFormButton.Text = "Cancel"
        Me.CancelFormButton.UseVisualStyleBackColor = True
        '
        'frmHoliday
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelFormButton
        Me.ClientSize = New System.Drawing.Size(324, 173)
        Me.Controls.Add(Me.CancelFormButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.OfMonthLabel)
        Me.Controls.Add(Me.DayOfWeekComboBox)
        Me.Controls.Add(Me.WeekComboBox)
        Me.Controls.Add(Me.WeekdayRadioButton)
        Me.Controls.Add(Me.DayNumericUpDown)
        Me.Controls.Add(Me.FixedDateRadioButton)
        Me.Controls.Add(Me.MonthComboBox)
        Me.Controls.Add(Me.MonthLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.NameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHoliday"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Holiday"
        CType(Me.DayNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MonthLabel As System.Windows.Forms.Label
    Friend WithEvents MonthComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FixedDateRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DayNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents WeekdayRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents WeekComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DayOfWeekComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OfMonthLabel As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelFormButton As System.Windows.Forms.Button
End Class
End Namespace
