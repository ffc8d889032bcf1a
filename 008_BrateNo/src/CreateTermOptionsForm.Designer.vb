Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateTermOptionsForm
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
        Me.OKButton = New System.Windows.Forms.Button()
        Me.DocNumberTextBox = New System.Windows.Forms.TextBox()
        Me.DocNumberLabel = New System.Windows.Forms.Label()
        Me.NewTermRadioButton = New System.Windows.Forms.RadioButton()
        Me.AttachTermRadioButton = New System.Windows.Forms.RadioButton()
        Me.NoTermRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LienAmountLabel = New System.Windows.Forms.Label()
        Me.LienHolderLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(155, 259)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'DocNumberTextBox
        '
        Me.DocNumberTextBox.Enabled = False
        Me.DocNumberTextBox.Location = New System.Drawing.Point(142, 161)
        Me.DocNumberTextBox.Name = "DocNumberTextBox"
        Me.DocNumberTextBox.Size = New System.Drawing.Size(87, 20)
        Me.DocNumberTextBox.TabIndex = 4
        '
        'DocNumberLabel
        '
        Me.DocNumberLabel.AutoSize = True
        Me.DocNumberLabel.Enabled = False
        Me.DocNumberLabel.Location = New System.Drawing.Point(56, 164)
        Me.DocNumberLabel.Name = "DocNumberLabel"
        Me.DocNumberLabel.Size = New System.Drawing.Size(66, 13)
        Me.DocNumberLabel.TabIndex = 5
        Me.DocNumberLabel.Text = "Document #"
        '
        'NewTermRadioButton
        '
        Me.NewTermRadioButton.AutoSize = True
        Me.NewTermRadioButton.Checked = True
        Me.NewTermRadioButton.Location = New System.Drawing.Point(38, 100)
        Me.NewTermRadioButton.Name = "NewTermRadioButton"
        Me.NewTermRadioButton.Size = New System.Drawing.Size(191, 17)
        Me.NewTermRadioButton.TabIndex = 1
        Me.NewTermRadioButton.TabStop = True
        Me.NewTermRadioButton.Text = "Create New Termination Document"
        Me.NewTermRadioButton.UseVisualStyleBackColor = True
        '
        'AttachTermRadioButton
        '
        Me.AttachTermRadioButton.AutoSize = True
        Me.AttachTermRadioButton.Location = New System.Drawing.Point(38, 135)
        Me.AttachTermRadioButton.Name = "AttachTermRadioButton"
        Me.AttachTermRadioButton.Size = New System.Drawing.Size(205, 17)
        Me.AttachTermRadioButton.TabIndex = 2
        Me.AttachTermRadioButton.Text = "Attach Existing Termination Document"
        Me.AttachTermRadioButton.UseVisualStyleBackColor = True
        '
        'NoTermRadioButton
        '
        Me.NoTermRadioButton.AutoSize = True
        Me.NoTermRadioButton.Location = New System.Drawing.Point(38, 198)
        Me.NoTermRadioButton.Name = "NoTermRadioButton"
        Me.NoTermRadioButton.Size = New System.Drawing.Size(151, 17)
        Me.NoTermRadioButton.TabIndex = 3
        Me.NoTermRadioButton.Text = "Do Not Create Termination"
        Me.NoTermRadioButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Termination Options"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.Controls.Add(Me.LienAmountLabel)
        Me.Panel1.Controls.Add(Me.LienHolderLabel)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.DocNumberTextBox)
        Me.Panel1.Controls.Add(Me.DocNumberLabel)
        Me.Panel1.Controls.Add(Me.NewTermRadioButton)
        Me.Panel1.Controls.Add(Me.AttachTermRadioButton)
        Me.Panel1.Controls.Add(Me.NoTermRadioButton)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(299, 235)
        Me.Panel1.TabIndex = 0
        '
        'LienAmountLabel
        '
        Me.LienAmountLabel.AutoSize = True
        Me.LienAmountLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LienAmountLabel.Location = New System.Drawing.Point(120, 57)
        Me.LienAmountLabel.Name = "LienAmountLabel"
        Me.LienAmountLabel.Size = New System.Drawing.Size(44, 17)
        Me.LienAmountLabel.TabIndex = 9
        Me.LienAmountLabel.Text = "$0.00"
        '
        'LienHolderLabel
        '
        Me.LienHolderLabel.AutoSize = True
        Me.LienHolderLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LienHolderLabel.Location = New System.Drawing.Point(120, 37)
        Me.LienHolderLabel.Name = "LienHolderLabel"
        Me.LienHolderLabel.Size = New System.Drawing.Size(59, 17)
        Me.LienHolderLabel.TabIndex = 8
        Me.LienHolderLabel.Text = "Mr. Man"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Lien Amount:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Lien Holder:"
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(236, 259)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 4
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'CreateTermOptionsForm
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(323, 294)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CreateTermOptionsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Termination Document"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents DocNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DocNumberLabel As System.Windows.Forms.Label
    Friend WithEvents NewTermRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents AttachTermRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NoTermRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LienAmountLabel As System.Windows.Forms.Label
    Friend WithEvents LienHolderLabel As System.Windows.Forms.Label
    Friend WithEvents CancelButton As System.Windows.Forms.Button

End Class
End Namespace
