Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateAndTimeControl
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
        Me.StartDateLabel = New System.Windows.Forms.Label()
        Me.StartDatePicker = New BrateNo.CustomDatePicker()
        Me.StartTimeLabel = New System.Windows.Forms.Label()
        Me.StartTimeTextBox = New System.Windows.Forms.TextBox()
        Me.EndDateLabel = New System.Windows.Forms.Label()
        Me.EndDatePicker = New BrateNo.CustomDatePicker()
        Me.EndTimeLabel = New System.Windows.Forms.Label()
        Me.EndTimeTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'StartDateLabel
        '
        Me.StartDateLabel.AutoSize = True
        Me.StartDateLabel.Location = New System.Drawing.Point(0, 6)
        Me.StartDateLabel.Name = "StartDateLabel"
        Me.StartDateLabel.Size = New System.Drawing.Size(60, 13)
        Me.StartDateLabel.TabIndex = 0
        Me.StartDateLabel.Text = "From date:"
        '
        'StartDatePicker
        '
        Me.StartDatePicker.DefaultDate = Nothing
        Me.StartDatePicker.Location = New System.Drawing.Point(66, 3)
        Me.StartDatePicker.Name = "StartDatePicker"
        Me.StartDatePicker.Size = New System.Drawing.Size(110, 20)
        Me.StartDatePicker.TabIndex = 1
        '
        'StartTimeLabel
        '
        Me.StartTimeLabel.AutoSize = True
        Me.StartTimeLabel.Location = New System.Drawing.Point(182, 6)
        Me.StartTimeLabel.Name = "StartTimeLabel"
        Me.StartTimeLabel.Size = New System.Drawing.Size(33, 13)
        Me.StartTimeLabel.TabIndex = 2
        Me.StartTimeLabel.Text = "Time:"
        '
        'StartTimeTextBox
        '
        Me.StartTimeTextBox.Location = New System.Drawing.Point(218, 3)
        Me.StartTimeTextBox.Name = "StartTimeTextBox"
        Me.StartTimeTextBox.Size = New System.Drawing.Size(54, 20)
        Me.StartTimeTextBox.TabIndex = 3
        '
        'EndDateLabel
        '
        Me.EndDateLabel.AutoSize = True
        Me.EndDateLabel.Location = New System.Drawing.Point(0, 32)
        Me.EndDateLabel.Name = "EndDateLabel"
        Me.EndDateLabel.Size = New System.Drawing.Size(60, 13)
        Me.EndDateLabel.TabIndex = 4
        Me.EndDateLabel.Text = "To date:"
        '
        'EndDatePicker
        '
        Me.EndDatePicker.DefaultDate = Nothing
        Me.EndDatePicker.Location = New System.Drawing.Point(66, 29)
        Me.EndDatePicker.Name = "EndDatePicker"
        Me.EndDatePicker.Size = New System.Drawing.Size(110, 20)
        Me.EndDatePicker.TabIndex = 5
        '
        'EndTimeLabel
        '
        Me.EndTimeLabel.AutoSize = True
        Me.EndTimeLabel.Location = New System.Drawing.Point(182, 32)
        Me.EndTimeLabel.Name = "EndTimeLabel"
        Me.EndTimeLabel.Size = New System.Drawing.Size(33, 13)
        Me.EndTimeLabel.TabIndex = 6
        Me.EndTimeLabel.Text = "Time:"
        '
        'EndTimeTextBox
        '
        Me.EndTimeTextBox.Location = New System.Drawing.Point(218, 29)
        Me.EndTimeTextBox.Name = "EndTimeTextBox"
        Me.EndTimeTextBox.Size = New System.Drawing.Size(54, 20)
        Me.EndTimeTextBox.TabIndex = 7
        '
        'DateAndTimeControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.EndTimeTextBox)
        Me.Controls.Add(Me.EndTimeLabel)
        Me.Controls.Add(Me.EndDatePicker)
        Me.Controls.Add(Me.EndDateLabel)
        Me.Controls.Add(Me.StartTimeTextBox)
        Me.Controls.Add(Me.StartTimeLabel)
        Me.Controls.Add(Me.StartDatePicker)
        Me.Controls.Add(Me.StartDateLabel)
        Me.Name = "DateAndTimeControl"
        Me.Size = New System.Drawing.Size(272, 95)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StartDateLabel As System.Windows.Forms.Label
    Friend WithEvents StartDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents StartTimeLabel As System.Windows.Forms.Label
    Friend WithEvents StartTimeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents EndDateLabel As System.Windows.Forms.Label
    Friend WithEvents EndDatePicker As BrateNo.CustomDatePicker
    Friend WithEvents EndTimeLabel As System.Windows.Forms.Label
    Friend WithEvents EndTimeTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
