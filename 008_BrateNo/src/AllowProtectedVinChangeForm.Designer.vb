Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AllowProtectedVinChangeForm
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
        Me.VinProtectedLabel = New System.Windows.Forms.Label
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.UsernameTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.WarningLabel = New System.Windows.Forms.Label
        Me.CancelButton = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.AuthorizedPanel = New System.Windows.Forms.Panel
        Me.ReasonLabel = New System.Windows.Forms.Label
        Me.AuthorizedPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'VinProtectedLabel
        '
        Me.VinProtectedLabel.AutoSize = True
        Me.VinProtectedLabel.Location = New System.Drawing.Point(12, 9)
        Me.VinProtectedLabel.Name = "VinProtectedLabel"
        Me.VinProtectedLabel.Size = New System.Drawing.Size(177, 13)
        Me.VinProtectedLabel.TabIndex = 0
        Me.VinProtectedLabel.Text = "The VIN #X is flagged as protected."
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(37, 67)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(224, 20)
        Me.PasswordTextBox.TabIndex = 2
        Me.PasswordTextBox.UseSystemPasswordChar = True
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.Location = New System.Drawing.Point(37, 28)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(224, 20)
        Me.UsernameTextBox.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(34, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Password:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "User name:"
        '
        'WarningLabel
        '
        Me.WarningLabel.AutoSize = True
        Me.WarningLabel.ForeColor = System.Drawing.Color.Maroon
        Me.WarningLabel.Location = New System.Drawing.Point(12, 77)
        Me.WarningLabel.Name = "WarningLabel"
        Me.WarningLabel.Size = New System.Drawing.Size(266, 13)
        Me.WarningLabel.TabIndex = 1
        Me.WarningLabel.Text = "* This action requires approval from an authorized user."
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(217, 194)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(136, 194)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 4
        Me.OkButton.Text = "Allow"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'AuthorizedPanel
        '
        Me.AuthorizedPanel.Controls.Add(Me.PasswordTextBox)
        Me.AuthorizedPanel.Controls.Add(Me.UsernameTextBox)
        Me.AuthorizedPanel.Controls.Add(Me.Label4)
        Me.AuthorizedPanel.Controls.Add(Me.Label5)
        Me.AuthorizedPanel.Location = New System.Drawing.Point(0, 93)
        Me.AuthorizedPanel.Name = "AuthorizedPanel"
        Me.AuthorizedPanel.Size = New System.Drawing.Size(305, 101)
        Me.AuthorizedPanel.TabIndex = 0
        '
        'ReasonLabel
        '
        Me.ReasonLabel.Location = New System.Drawing.Point(12, 25)
        Me.ReasonLabel.Name = "ReasonLabel"
        Me.ReasonLabel.Size = New System.Drawing.Size(280, 38)
        Me.ReasonLabel.TabIndex = 6
        Me.ReasonLabel.Text = "Reason: X"
        '
        'AllowProtectedVinChangeForm
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 229)
        Me.Controls.Add(Me.ReasonLabel)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.WarningLabel)
        Me.Controls.Add(Me.VinProtectedLabel)
        Me.Controls.Add(Me.AuthorizedPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AllowProtectedVinChangeForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Allow Modification"
        Me.AuthorizedPanel.ResumeLayout(False)
        Me.AuthorizedPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VinProtectedLabel As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents AuthorizedPanel As System.Windows.Forms.Panel
    Friend WithEvents ReasonLabel As System.Windows.Forms.Label
End Class
End Namespace
