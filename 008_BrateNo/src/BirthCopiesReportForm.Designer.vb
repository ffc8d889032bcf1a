Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BirthCopiesReportForm
    Inherits BratenoFormTemplate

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
        Me.PreviewButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.DocumentNumberRangeGroupBox = New System.Windows.Forms.GroupBox()
        Me.DocumentNumberToTextBox = New System.Windows.Forms.TextBox()
        Me.DocumentNumberFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RecordedDateRangeGroupBox = New System.Windows.Forms.GroupBox()
        Me.RecordDateToDatePicker = New BrateNo.CustomDatePicker()
        Me.RecordDateFromDatePicker = New BrateNo.CustomDatePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SerialNumberToTextBox = New System.Windows.Forms.TextBox()
        Me.SerialNumberFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DocumentNumberRangeGroupBox.SuspendLayout()
        Me.RecordedDateRangeGroupBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PreviewButton
        '
        Me.PreviewButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewButton.Location = New System.Drawing.Point(103, 272)
        Me.PreviewButton.Name = "PreviewButton"
        Me.PreviewButton.Size = New System.Drawing.Size(67, 23)
        Me.PreviewButton.TabIndex = 4
        Me.PreviewButton.Text = "Preview"
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(176, 272)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(67, 23)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Cancel"
        '
        'DocumentNumberRangeGroupBox
        '
        Me.DocumentNumberRangeGroupBox.Controls.Add(Me.DocumentNumberToTextBox)
        Me.DocumentNumberRangeGroupBox.Controls.Add(Me.DocumentNumberFromTextBox)
        Me.DocumentNumberRangeGroupBox.Controls.Add(Me.Label3)
        Me.DocumentNumberRangeGroupBox.Controls.Add(Me.Label4)
        Me.DocumentNumberRangeGroupBox.Location = New System.Drawing.Point(12, 96)
        Me.DocumentNumberRangeGroupBox.Name = "DocumentNumberRangeGroupBox"
        Me.DocumentNumberRangeGroupBox.Size = New System.Drawing.Size(232, 78)
        Me.DocumentNumberRangeGroupBox.TabIndex = 1
        Me.DocumentNumberRangeGroupBox.TabStop = False
        Me.DocumentNumberRangeGroupBox.Text = "Document Range"
        '
        'DocumentNumberToTextBox
        '
        Me.DocumentNumberToTextBox.Location = New System.Drawing.Point(119, 44)
        Me.DocumentNumberToTextBox.Name = "DocumentNumberToTextBox"
        Me.DocumentNumberToTextBox.Size = New System.Drawing.Size(100, 20)
        Me.DocumentNumberToTextBox.TabIndex = 3
        '
        'DocumentNumberFromTextBox
        '
        Me.DocumentNumberFromTextBox.Location = New System.Drawing.Point(13, 44)
        Me.DocumentNumberFromTextBox.Name = "DocumentNumberFromTextBox"
        Me.DocumentNumberFromTextBox.Size = New System.Drawing.Size(100, 20)
        Me.DocumentNumberFromTextBox.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(116, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "End:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Start:"
        '
        'RecordedDateRangeGroupBox
        '
        Me.RecordedDateRangeGroupBox.Controls.Add(Me.RecordDateToDatePicker)
        Me.RecordedDateRangeGroupBox.Controls.Add(Me.RecordDateFromDatePicker)
        Me.RecordedDateRangeGroupBox.Controls.Add(Me.Label2)
        Me.RecordedDateRangeGroupBox.Controls.Add(Me.Label1)
        Me.RecordedDateRangeGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.RecordedDateRangeGroupBox.Name = "RecordedDateRangeGroupBox"
        Me.RecordedDateRangeGroupBox.Size = New System.Drawing.Size(232, 78)
        Me.RecordedDateRangeGroupBox.TabIndex = 0
        Me.RecordedDateRangeGroupBox.TabStop = False
        Me.RecordedDateRangeGroupBox.Text = "Print Date Range"
        '
        'RecordDateToDatePicker
        '
        Me.RecordDateToDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RecordDateToDatePicker.Date = New Date?()
        Me.RecordDateToDatePicker.DefaultDate = Nothing
        Me.RecordDateToDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordDateToDatePicker.Location = New System.Drawing.Point(119, 44)
        Me.RecordDateToDatePicker.Name = "RecordDateToDatePicker"
        Me.RecordDateToDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.RecordDateToDatePicker.TabIndex = 3
        '
        'RecordDateFromDatePicker
        '
        Me.RecordDateFromDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RecordDateFromDatePicker.Date = New Date?()
        Me.RecordDateFromDatePicker.DefaultDate = Nothing
        Me.RecordDateFromDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordDateFromDatePicker.Location = New System.Drawing.Point(13, 44)
        Me.RecordDateFromDatePicker.Name = "RecordDateFromDatePicker"
        Me.RecordDateFromDatePicker.Size = New System.Drawing.Size(100, 20)
        Me.RecordDateFromDatePicker.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(116, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "End:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Start:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SerialNumberToTextBox)
        Me.GroupBox1.Controls.Add(Me.SerialNumberFromTextBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 78)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Serial Range"
        '
        'SerialNumberToTextBox
        '
        Me.SerialNumberToTextBox.Location = New System.Drawing.Point(119, 44)
        Me.SerialNumberToTextBox.Name = "SerialNumberToTextBox"
        Me.SerialNumberToTextBox.Size = New System.Drawing.Size(100, 20)
        Me.SerialNumberToTextBox.TabIndex = 3
        '
        'SerialNumberFromTextBox
        '
        Me.SerialNumberFromTextBox.Location = New System.Drawing.Point(13, 44)
        Me.SerialNumberFromTextBox.Name = "SerialNumberFromTextBox"
        Me.SerialNumberFromTextBox.Size = New System.Drawing.Size(100, 20)
        Me.SerialNumberFromTextBox.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(116, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "End:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Start:"
        '
        'BirthCopiesReportForm
        '
        Me.AcceptButton = Me.PreviewButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(257, 307)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PreviewButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.DocumentNumberRangeGroupBox)
        Me.Controls.Add(Me.RecordedDateRangeGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BirthCopiesReportForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Birth Copies"
        Me.DocumentNumberRangeGroupBox.ResumeLayout(False)
        Me.DocumentNumberRangeGroupBox.PerformLayout()
        Me.RecordedDateRangeGroupBox.ResumeLayout(False)
        Me.RecordedDateRangeGroupBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents PreviewButton As System.Windows.Forms.Button
    Friend WithEvents DocumentNumberRangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DocumentNumberToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DocumentNumberFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RecordedDateRangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RecordDateFromDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents RecordDateToDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SerialNumberToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerialNumberFromTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
End Namespace
