Namespace BrateNo.AdditionalForms.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReceivedDateStampForm
    Inherits BrateNo.BratenoFormTemplate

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReceivedDateStampForm))
        Me.CustomDatePicker = New BrateNo.CustomDatePicker
        Me.CustomTimeEdit = New DevExpress.XtraEditors.TimeEdit
        Me.ManualEntryCheckBox = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CustomEntryGroupBox = New System.Windows.Forms.GroupBox
        Me.AcceptCustomButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ClockLabel = New System.Windows.Forms.Label
        Me.StopClockCheckBox = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PrintStampButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.CountNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.MainWindowSaver = New BrateNo.WindowSaver(Me.components)
        Me.CurrentTimeButton = New System.Windows.Forms.Button
        CType(Me.CustomTimeEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomEntryGroupBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.CountNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CustomDatePicker
        '
        Me.CustomDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CustomDatePicker.Date = Nothing
        Me.CustomDatePicker.DefaultDate = Nothing
        Me.CustomDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CustomDatePicker.Location = New System.Drawing.Point(58, 19)
        Me.CustomDatePicker.Name = "CustomDatePicker"
        Me.CustomDatePicker.Size = New System.Drawing.Size(154, 23)
        Me.CustomDatePicker.TabIndex = 1
        '
        'CustomTimeEdit
        '
        Me.CustomTimeEdit.EditValue = New Date(2016, 1, 12, 12, 0, 0, 0)
        Me.CustomTimeEdit.Location = New System.Drawing.Point(273, 19)
        Me.CustomTimeEdit.Name = "CustomTimeEdit"
        Me.CustomTimeEdit.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.CustomTimeEdit.Properties.Appearance.Options.UseFont = True
        Me.CustomTimeEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CustomTimeEdit.Properties.TimeEditStyle = DevExpress.XtraEditors.Repository.TimeEditStyle.TouchUI
        Me.CustomTimeEdit.Size = New System.Drawing.Size(140, 22)
        Me.CustomTimeEdit.TabIndex = 2
        '
        'ManualEntryCheckBox
        '
        Me.ManualEntryCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.ManualEntryCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManualEntryCheckBox.Location = New System.Drawing.Point(18, 285)
        Me.ManualEntryCheckBox.Name = "ManualEntryCheckBox"
        Me.ManualEntryCheckBox.Size = New System.Drawing.Size(209, 27)
        Me.ManualEntryCheckBox.TabIndex = 3
        Me.ManualEntryCheckBox.Text = "Manually Enter Custom Date"
        Me.ManualEntryCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ManualEntryCheckBox.UseVisualStyleBackColor = True
        Me.ManualEntryCheckBox.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Date:"
        '
        'CustomEntryGroupBox
        '
        Me.CustomEntryGroupBox.Controls.Add(Me.AcceptCustomButton)
        Me.CustomEntryGroupBox.Controls.Add(Me.CustomDatePicker)
        Me.CustomEntryGroupBox.Controls.Add(Me.CustomTimeEdit)
        Me.CustomEntryGroupBox.Controls.Add(Me.Label1)
        Me.CustomEntryGroupBox.Controls.Add(Me.Label2)
        Me.CustomEntryGroupBox.Location = New System.Drawing.Point(15, 171)
        Me.CustomEntryGroupBox.Name = "CustomEntryGroupBox"
        Me.CustomEntryGroupBox.Size = New System.Drawing.Size(580, 57)
        Me.CustomEntryGroupBox.TabIndex = 4
        Me.CustomEntryGroupBox.TabStop = False
        '
        'AcceptCustomButton
        '
        Me.AcceptCustomButton.AutoSize = True
        Me.AcceptCustomButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptCustomButton.Location = New System.Drawing.Point(425, 16)
        Me.AcceptCustomButton.Name = "AcceptCustomButton"
        Me.AcceptCustomButton.Size = New System.Drawing.Size(149, 27)
        Me.AcceptCustomButton.TabIndex = 3
        Me.AcceptCustomButton.Text = "Apply Custom Date"
        Me.AcceptCustomButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(224, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 17)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Time:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.ClockLabel)
        Me.Panel1.Location = New System.Drawing.Point(15, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(580, 103)
        Me.Panel1.TabIndex = 8
        '
        'ClockLabel
        '
        Me.ClockLabel.Font = New System.Drawing.Font("Arial", 26.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClockLabel.Location = New System.Drawing.Point(-2, 0)
        Me.ClockLabel.Name = "ClockLabel"
        Me.ClockLabel.Size = New System.Drawing.Size(580, 101)
        Me.ClockLabel.TabIndex = 0
        Me.ClockLabel.Text = "01/05/2016 03:51:23 PM"
        Me.ClockLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StopClockCheckBox
        '
        Me.StopClockCheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.StopClockCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopClockCheckBox.Location = New System.Drawing.Point(440, 138)
        Me.StopClockCheckBox.Name = "StopClockCheckBox"
        Me.StopClockCheckBox.Size = New System.Drawing.Size(155, 27)
        Me.StopClockCheckBox.TabIndex = 3
        Me.StopClockCheckBox.Text = "Stop Clock"
        Me.StopClockCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.StopClockCheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(183, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Date/Time to use for stamp:"
        '
        'PrintStampButton
        '
        Me.PrintStampButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PrintStampButton.AutoSize = True
        Me.PrintStampButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintStampButton.Location = New System.Drawing.Point(118, 236)
        Me.PrintStampButton.Name = "PrintStampButton"
        Me.PrintStampButton.Size = New System.Drawing.Size(378, 48)
        Me.PrintStampButton.TabIndex = 0
        Me.PrintStampButton.Text = "Print Stamp"
        Me.PrintStampButton.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Stamps to print:"
        '
        'CountNumericUpDown
        '
        Me.CountNumericUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CountNumericUpDown.Location = New System.Drawing.Point(128, 143)
        Me.CountNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CountNumericUpDown.Name = "CountNumericUpDown"
        Me.CountNumericUpDown.Size = New System.Drawing.Size(77, 23)
        Me.CountNumericUpDown.TabIndex = 2
        Me.CountNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MainWindowSaver
        '
        Me.MainWindowSaver.TrackPosition = True
        Me.MainWindowSaver.TrackSize = False
        Me.MainWindowSaver.TrackState = False
        '
        'CurrentTimeButton
        '
        Me.CurrentTimeButton.AutoSize = True
        Me.CurrentTimeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentTimeButton.Location = New System.Drawing.Point(279, 138)
        Me.CurrentTimeButton.Name = "CurrentTimeButton"
        Me.CurrentTimeButton.Size = New System.Drawing.Size(155, 27)
        Me.CurrentTimeButton.TabIndex = 11
        Me.CurrentTimeButton.Text = "Current Time"
        Me.CurrentTimeButton.UseVisualStyleBackColor = True
        '
        'ReceivedDateStampForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(612, 295)
        Me.Controls.Add(Me.CurrentTimeButton)
        Me.Controls.Add(Me.CountNumericUpDown)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PrintStampButton)
        Me.Controls.Add(Me.StopClockCheckBox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CustomEntryGroupBox)
        Me.Controls.Add(Me.ManualEntryCheckBox)
        Me.Controls.Add(Me.Label3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReceivedDateStampForm"
        Me.ShowInTaskbar = False
        Me.Text = "Received Date/Time Stamp"
        CType(Me.CustomTimeEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomEntryGroupBox.ResumeLayout(False)
        Me.CustomEntryGroupBox.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.CountNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CustomDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents CustomTimeEdit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents ManualEntryCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CustomEntryGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents AcceptCustomButton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents StopClockCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ClockLabel As System.Windows.Forms.Label
    Friend WithEvents PrintStampButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CountNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents MainWindowSaver As BrateNo.WindowSaver
    Friend WithEvents CurrentTimeButton As System.Windows.Forms.Button

End Class
End Namespace
