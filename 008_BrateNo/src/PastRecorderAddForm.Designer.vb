Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PastRecorderAddForm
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
        Me.TermStartLabel = New System.Windows.Forms.Label
        Me.TermStartPicker = New System.Windows.Forms.DateTimePicker
        Me.TermEndLabel = New System.Windows.Forms.Label
        Me.TermEndPicker = New System.Windows.Forms.DateTimePicker
        Me.OKButton = New System.Windows.Forms.Button
        Me.CancelFormButton = New System.Windows.Forms.Button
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
        Me.NameTextBox.MaxLength = 100
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(220, 20)
        Me.NameTextBox.TabIndex = 1
        '
        'TermStartLabel
        '
        Me.TermStartLabel.AutoSize = True
        Me.TermStartLabel.Location = New System.Drawing.Point(12, 44)
        Me.TermStartLabel.Name = "TermStartLabel"
        Me.TermStartLabel.Size = New System.Drawing.Size(59, 13)
        Me.TermStartLabel.TabIndex = 2
        Me.TermStartLabel.Text = "Term start:"
        '
        'TermStartPicker
        '
        Me.TermStartPicker.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.TermStartPicker.Location = New System.Drawing.Point(90, 40)
        Me.TermStartPicker.Name = "TermStartPicker"
        Me.TermStartPicker.Size = New System.Drawing.Size(120, 20)
        Me.TermStartPicker.TabIndex = 3
        '
        'TermEndLabel
        '
        Me.TermEndLabel.AutoSize = True
        Me.TermEndLabel.Location = New System.Drawing.Point(12, 72)
        Me.TermEndLabel.Name = "TermEndLabel"
        Me.TermEndLabel.Size = New System.Drawing.Size(55, 13)
        Me.TermEndLabel.TabIndex = 4
        Me.TermEndLabel.Text = "Term end:"
        '
        'TermEndPicker
        '
        Me.TermEndPicker.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.TermEndPicker.Location = New System.Drawing.Point(90, 68)
        Me.TermEndPicker.Name = "TermEndPicker"
        Me.TermEndPicker.ShowCheckBox = True
        Me.TermEndPicker.Size = New System.Drawing.Size(120, 20)
        Me.TermEndPicker.TabIndex = 5
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(154, 104)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 6
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelFormButton
        '
        Me.CancelFormButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelFormButton.Location = New System.Drawing.Point(235, 104)
        Me.CancelFormButton.Name = "CancelFormButton"
        Me.CancelFormButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelFormButton.TabIndex = 7
        Me.CancelFormButton.Text = "Cancel"
        Me.CancelFormButton.UseVisualStyleBackColor = True
        '
        'PastRecorderAddForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelFormButton
        Me.ClientSize = New System.Drawing.Size(324, 139)
        Me.Controls.Add(Me.CancelFormButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.TermEndPicker)
        Me.Controls.Add(Me.TermEndLabel)
        Me.Controls.Add(Me.TermStartPicker)
        Me.Controls.Add(Me.TermStartLabel)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.NameLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PastRecorderAddForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Past Recorder"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TermStartLabel As System.Windows.Forms.Label
    Friend WithEvents TermStartPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TermEndLabel As System.Windows.Forms.Label
    Friend WithEvents TermEndPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelFormButton As System.Windows.Forms.Button
End Class
End Namespace
