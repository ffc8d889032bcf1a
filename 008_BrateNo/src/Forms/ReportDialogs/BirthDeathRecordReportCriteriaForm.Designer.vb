Namespace BrateNo.Forms.ReportDialogs

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BirthDeathRecordReportCriteriaForm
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BothRadioButton = New System.Windows.Forms.RadioButton()
        Me.DeathRadioButton = New System.Windows.Forms.RadioButton()
        Me.BirthRadioButton = New System.Windows.Forms.RadioButton()
        Me.BirthRangeGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DeathRangeGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DocumentNumberRangeGroupBox = New System.Windows.Forms.GroupBox()
        Me.DocumentNumberToTextBox = New System.Windows.Forms.TextBox()
        Me.DocumentNumberFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LineRadioButton = New System.Windows.Forms.RadioButton()
        Me.ShadingRadioButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.SortDeathDateRadioButton = New System.Windows.Forms.RadioButton()
        Me.SortBirthDateRadioButton = New System.Windows.Forms.RadioButton()
        Me.SortDocumentNumberRadioButton = New System.Windows.Forms.RadioButton()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.RecordToDatePicker = New BrateNo.CustomDatePicker()
        Me.RecordFromDatePicker = New BrateNo.CustomDatePicker()
        Me.DeathToDatePicker = New BrateNo.CustomDatePicker()
        Me.DeathFromDatePicker = New BrateNo.CustomDatePicker()
        Me.BirthToDatePicker = New BrateNo.CustomDatePicker()
        Me.BirthFromDatePicker = New BrateNo.CustomDatePicker()
        Me.GroupBox1.SuspendLayout()
        Me.BirthRangeGroupBox.SuspendLayout()
        Me.DeathRangeGroupBox.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.DocumentNumberRangeGroupBox.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BothRadioButton)
        Me.GroupBox1.Controls.Add(Me.DeathRadioButton)
        Me.GroupBox1.Controls.Add(Me.BirthRadioButton)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Include Records"
        '
        'BothRadioButton
        '
        Me.BothRadioButton.AutoSize = True
        Me.BothRadioButton.Checked = True
        Me.BothRadioButton.Location = New System.Drawing.Point(163, 19)
        Me.BothRadioButton.Name = "BothRadioButton"
        Me.BothRadioButton.Size = New System.Drawing.Size(47, 17)
        Me.BothRadioButton.TabIndex = 2
        Me.BothRadioButton.TabStop = True
        Me.BothRadioButton.Text = "Both"
        Me.BothRadioButton.UseVisualStyleBackColor = True
        '
        'DeathRadioButton
        '
        Me.DeathRadioButton.AutoSize = True
        Me.DeathRadioButton.Location = New System.Drawing.Point(93, 19)
        Me.DeathRadioButton.Name = "DeathRadioButton"
        Me.DeathRadioButton.Size = New System.Drawing.Size(54, 17)
        Me.DeathRadioButton.TabIndex = 1
        Me.DeathRadioButton.Text = "Death"
        Me.DeathRadioButton.UseVisualStyleBackColor = True
        '
        'BirthRadioButton
        '
        Me.BirthRadioButton.AutoSize = True
        Me.BirthRadioButton.Location = New System.Drawing.Point(17, 19)
        Me.BirthRadioButton.Name = "BirthRadioButton"
        Me.BirthRadioButton.Size = New System.Drawing.Size(46, 17)
        Me.BirthRadioButton.TabIndex = 0
        Me.BirthRadioButton.Text = "Birth"
        Me.BirthRadioButton.UseVisualStyleBackColor = True
        '
        'BirthRangeGroupBox
        '
        Me.BirthRangeGroupBox.Controls.Add(Me.BirthToDatePicker)
        Me.BirthRangeGroupBox.Controls.Add(Me.BirthFromDatePicker)
        Me.BirthRangeGroupBox.Controls.Add(Me.Label2)
        Me.BirthRangeGroupBox.Controls.Add(Me.Label1)
        Me.BirthRangeGroupBox.Location = New System.Drawing.Point(13, 66)
        Me.BirthRangeGroupBox.Name = "BirthRangeGroupBox"
        Me.BirthRangeGroupBox.Size = New System.Drawing.Size(234, 68)
        Me.BirthRangeGroupBox.TabIndex = 2
        Me.BirthRangeGroupBox.TabStop = False
        Me.BirthRangeGroupBox.Text = "Date of Birth Range"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(119, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "To:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "From:"
        '
        'DeathRangeGroupBox
        '
        Me.DeathRangeGroupBox.Controls.Add(Me.DeathToDatePicker)
        Me.DeathRangeGroupBox.Controls.Add(Me.DeathFromDatePicker)
        Me.DeathRangeGroupBox.Controls.Add(Me.Label3)
        Me.DeathRangeGroupBox.Controls.Add(Me.Label4)
        Me.DeathRangeGroupBox.Location = New System.Drawing.Point(253, 66)
        Me.DeathRangeGroupBox.Name = "DeathRangeGroupBox"
        Me.DeathRangeGroupBox.Size = New System.Drawing.Size(234, 68)
        Me.DeathRangeGroupBox.TabIndex = 3
        Me.DeathRangeGroupBox.TabStop = False
        Me.DeathRangeGroupBox.Text = "Date of Death Range"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "To:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "From:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RecordToDatePicker)
        Me.GroupBox4.Controls.Add(Me.RecordFromDatePicker)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 140)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(234, 68)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Record Date Range"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(119, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "To:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "From:"
        '
        'DocumentNumberRangeGroupBox
        '
        Me.DocumentNumberRangeGroupBox.Controls.Add(Me.DocumentNumberToTextBox)
        Me.DocumentNumberRangeGroupBox.Controls.Add(Me.DocumentNumberFromTextBox)
        Me.DocumentNumberRangeGroupBox.Controls.Add(Me.Label7)
        Me.DocumentNumberRangeGroupBox.Controls.Add(Me.Label8)
        Me.DocumentNumberRangeGroupBox.Location = New System.Drawing.Point(255, 140)
        Me.DocumentNumberRangeGroupBox.Name = "DocumentNumberRangeGroupBox"
        Me.DocumentNumberRangeGroupBox.Size = New System.Drawing.Size(232, 68)
        Me.DocumentNumberRangeGroupBox.TabIndex = 5
        Me.DocumentNumberRangeGroupBox.TabStop = False
        Me.DocumentNumberRangeGroupBox.Text = "Document Number Range"
        '
        'DocumentNumberToTextBox
        '
        Me.DocumentNumberToTextBox.Location = New System.Drawing.Point(120, 34)
        Me.DocumentNumberToTextBox.Name = "DocumentNumberToTextBox"
        Me.DocumentNumberToTextBox.Size = New System.Drawing.Size(100, 20)
        Me.DocumentNumberToTextBox.TabIndex = 3
        '
        'DocumentNumberFromTextBox
        '
        Me.DocumentNumberFromTextBox.Location = New System.Drawing.Point(14, 34)
        Me.DocumentNumberFromTextBox.Name = "DocumentNumberFromTextBox"
        Me.DocumentNumberFromTextBox.Size = New System.Drawing.Size(100, 20)
        Me.DocumentNumberFromTextBox.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(117, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "To:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 18)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "From:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LineRadioButton)
        Me.GroupBox5.Controls.Add(Me.ShadingRadioButton)
        Me.GroupBox5.Location = New System.Drawing.Point(253, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(235, 48)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Record Separation"
        '
        'LineRadioButton
        '
        Me.LineRadioButton.AutoSize = True
        Me.LineRadioButton.Location = New System.Drawing.Point(97, 19)
        Me.LineRadioButton.Name = "LineRadioButton"
        Me.LineRadioButton.Size = New System.Drawing.Size(45, 17)
        Me.LineRadioButton.TabIndex = 1
        Me.LineRadioButton.Text = "Line"
        Me.LineRadioButton.UseVisualStyleBackColor = True
        '
        'ShadingRadioButton
        '
        Me.ShadingRadioButton.AutoSize = True
        Me.ShadingRadioButton.Checked = True
        Me.ShadingRadioButton.Location = New System.Drawing.Point(17, 19)
        Me.ShadingRadioButton.Name = "ShadingRadioButton"
        Me.ShadingRadioButton.Size = New System.Drawing.Size(64, 17)
        Me.ShadingRadioButton.TabIndex = 0
        Me.ShadingRadioButton.TabStop = True
        Me.ShadingRadioButton.Text = "Shading"
        Me.ShadingRadioButton.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.SortDeathDateRadioButton)
        Me.GroupBox6.Controls.Add(Me.SortBirthDateRadioButton)
        Me.GroupBox6.Controls.Add(Me.SortDocumentNumberRadioButton)
        Me.GroupBox6.Location = New System.Drawing.Point(13, 215)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(234, 100)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Sort By"
        '
        'SortDeathDateRadioButton
        '
        Me.SortDeathDateRadioButton.AutoSize = True
        Me.SortDeathDateRadioButton.Location = New System.Drawing.Point(16, 67)
        Me.SortDeathDateRadioButton.Name = "SortDeathDateRadioButton"
        Me.SortDeathDateRadioButton.Size = New System.Drawing.Size(80, 17)
        Me.SortDeathDateRadioButton.TabIndex = 3
        Me.SortDeathDateRadioButton.Text = "Death Date"
        Me.SortDeathDateRadioButton.UseVisualStyleBackColor = True
        '
        'SortBirthDateRadioButton
        '
        Me.SortBirthDateRadioButton.AutoSize = True
        Me.SortBirthDateRadioButton.Location = New System.Drawing.Point(16, 44)
        Me.SortBirthDateRadioButton.Name = "SortBirthDateRadioButton"
        Me.SortBirthDateRadioButton.Size = New System.Drawing.Size(72, 17)
        Me.SortBirthDateRadioButton.TabIndex = 2
        Me.SortBirthDateRadioButton.Text = "Birth Date"
        Me.SortBirthDateRadioButton.UseVisualStyleBackColor = True
        '
        'SortDocumentNumberRadioButton
        '
        Me.SortDocumentNumberRadioButton.AutoSize = True
        Me.SortDocumentNumberRadioButton.Checked = True
        Me.SortDocumentNumberRadioButton.Location = New System.Drawing.Point(16, 21)
        Me.SortDocumentNumberRadioButton.Name = "SortDocumentNumberRadioButton"
        Me.SortDocumentNumberRadioButton.Size = New System.Drawing.Size(114, 17)
        Me.SortDocumentNumberRadioButton.TabIndex = 1
        Me.SortDocumentNumberRadioButton.TabStop = True
        Me.SortDocumentNumberRadioButton.Text = "Document Number"
        Me.SortDocumentNumberRadioButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(420, 330)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(70, 23)
        Me.CancelButton.TabIndex = 14
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'PreviewButton
        '
        Me.PreviewButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.PreviewButton.Location = New System.Drawing.Point(344, 330)
        Me.PreviewButton.Name = "PreviewButton"
        Me.PreviewButton.Size = New System.Drawing.Size(70, 23)
        Me.PreviewButton.TabIndex = 13
        Me.PreviewButton.Text = "Preview"
        Me.PreviewButton.UseVisualStyleBackColor = True
        '
        'RecordToDatePicker
        '
        Me.RecordToDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RecordToDatePicker.Date = Nothing
        Me.RecordToDatePicker.DefaultDate = Nothing
        Me.RecordToDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordToDatePicker.Location = New System.Drawing.Point(122, 34)
        Me.RecordToDatePicker.Name = "RecordToDatePicker"
        Me.RecordToDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.RecordToDatePicker.TabIndex = 7
        '
        'RecordFromDatePicker
        '
        Me.RecordFromDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RecordFromDatePicker.Date = Nothing
        Me.RecordFromDatePicker.DefaultDate = Nothing
        Me.RecordFromDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordFromDatePicker.Location = New System.Drawing.Point(16, 34)
        Me.RecordFromDatePicker.Name = "RecordFromDatePicker"
        Me.RecordFromDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.RecordFromDatePicker.TabIndex = 5
        '
        'DeathToDatePicker
        '
        Me.DeathToDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DeathToDatePicker.Date = Nothing
        Me.DeathToDatePicker.DefaultDate = Nothing
        Me.DeathToDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeathToDatePicker.Location = New System.Drawing.Point(122, 34)
        Me.DeathToDatePicker.Name = "DeathToDatePicker"
        Me.DeathToDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.DeathToDatePicker.TabIndex = 7
        '
        'DeathFromDatePicker
        '
        Me.DeathFromDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DeathFromDatePicker.Date = Nothing
        Me.DeathFromDatePicker.DefaultDate = Nothing
        Me.DeathFromDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeathFromDatePicker.Location = New System.Drawing.Point(16, 34)
        Me.DeathFromDatePicker.Name = "DeathFromDatePicker"
        Me.DeathFromDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.DeathFromDatePicker.TabIndex = 5
        '
        'BirthToDatePicker
        '
        Me.BirthToDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BirthToDatePicker.Date = Nothing
        Me.BirthToDatePicker.DefaultDate = Nothing
        Me.BirthToDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthToDatePicker.Location = New System.Drawing.Point(122, 34)
        Me.BirthToDatePicker.Name = "BirthToDatePicker"
        Me.BirthToDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.BirthToDatePicker.TabIndex = 7
        '
        'BirthFromDatePicker
        '
        Me.BirthFromDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BirthFromDatePicker.Date = Nothing
        Me.BirthFromDatePicker.DefaultDate = Nothing
        Me.BirthFromDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthFromDatePicker.Location = New System.Drawing.Point(16, 34)
        Me.BirthFromDatePicker.Name = "BirthFromDatePicker"
        Me.BirthFromDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.BirthFromDatePicker.TabIndex = 5
        '
        'BirthDeathRecordReportCriteriaForm
        '
        Me.AcceptButton = Me.PreviewButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 365)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.PreviewButton)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.DocumentNumberRangeGroupBox)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.DeathRangeGroupBox)
        Me.Controls.Add(Me.BirthRangeGroupBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BirthDeathRecordReportCriteriaForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Birth & Death Report"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.BirthRangeGroupBox.ResumeLayout(False)
        Me.BirthRangeGroupBox.PerformLayout()
        Me.DeathRangeGroupBox.ResumeLayout(False)
        Me.DeathRangeGroupBox.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.DocumentNumberRangeGroupBox.ResumeLayout(False)
        Me.DocumentNumberRangeGroupBox.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BothRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DeathRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents BirthRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents BirthRangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents BirthToDatePicker As CustomDatePicker
    Friend WithEvents BirthFromDatePicker As CustomDatePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DeathRangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DeathToDatePicker As CustomDatePicker
    Friend WithEvents DeathFromDatePicker As CustomDatePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RecordToDatePicker As CustomDatePicker
    Friend WithEvents RecordFromDatePicker As CustomDatePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DocumentNumberRangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DocumentNumberToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DocumentNumberFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents LineRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ShadingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents SortDeathDateRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SortBirthDateRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SortDocumentNumberRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PreviewButton As System.Windows.Forms.Button
End Class
End Namespace
