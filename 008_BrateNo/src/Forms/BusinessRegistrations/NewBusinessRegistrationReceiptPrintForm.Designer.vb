Namespace BrateNo.Forms.BusinessRegistrations
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewBusinessRegistrationReceiptPrintForm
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
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.RadioButtonPrintReceiptOff = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrintReceipt = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrintLabelsOff = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrintLabels = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButtonPrintForm = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPrintFormOff = New System.Windows.Forms.RadioButton()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrint.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonPrint.Location = New System.Drawing.Point(227, 201)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(92, 23)
        Me.ButtonPrint.TabIndex = 3
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(325, 201)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(92, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel Printing"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintReceiptOff
        '
        Me.RadioButtonPrintReceiptOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintReceiptOff.Checked = True
        Me.RadioButtonPrintReceiptOff.Location = New System.Drawing.Point(274, 7)
        Me.RadioButtonPrintReceiptOff.Name = "RadioButtonPrintReceiptOff"
        Me.RadioButtonPrintReceiptOff.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintReceiptOff.TabIndex = 2
        Me.RadioButtonPrintReceiptOff.TabStop = True
        Me.RadioButtonPrintReceiptOff.Text = "Off"
        Me.RadioButtonPrintReceiptOff.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintReceipt
        '
        Me.RadioButtonPrintReceipt.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintReceipt.Location = New System.Drawing.Point(217, 7)
        Me.RadioButtonPrintReceipt.Name = "RadioButtonPrintReceipt"
        Me.RadioButtonPrintReceipt.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintReceipt.TabIndex = 1
        Me.RadioButtonPrintReceipt.Text = "Print"
        Me.RadioButtonPrintReceipt.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintLabelsOff
        '
        Me.RadioButtonPrintLabelsOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintLabelsOff.Checked = True
        Me.RadioButtonPrintLabelsOff.Location = New System.Drawing.Point(274, 7)
        Me.RadioButtonPrintLabelsOff.Name = "RadioButtonPrintLabelsOff"
        Me.RadioButtonPrintLabelsOff.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintLabelsOff.TabIndex = 2
        Me.RadioButtonPrintLabelsOff.TabStop = True
        Me.RadioButtonPrintLabelsOff.Text = "Off"
        Me.RadioButtonPrintLabelsOff.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintLabels
        '
        Me.RadioButtonPrintLabels.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintLabels.Location = New System.Drawing.Point(217, 7)
        Me.RadioButtonPrintLabels.Name = "RadioButtonPrintLabels"
        Me.RadioButtonPrintLabels.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintLabels.TabIndex = 1
        Me.RadioButtonPrintLabels.Text = "Print"
        Me.RadioButtonPrintLabels.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Print Receipt"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(191, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Print Document Labels"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.RadioButtonPrintReceipt)
        Me.Panel2.Controls.Add(Me.RadioButtonPrintReceiptOff)
        Me.Panel2.Location = New System.Drawing.Point(12, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(410, 44)
        Me.Panel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.RadioButtonPrintLabels)
        Me.Panel3.Controls.Add(Me.RadioButtonPrintLabelsOff)
        Me.Panel3.Location = New System.Drawing.Point(12, 81)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(410, 44)
        Me.Panel3.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.RadioButtonPrintForm)
        Me.Panel1.Controls.Add(Me.RadioButtonPrintFormOff)
        Me.Panel1.Location = New System.Drawing.Point(12, 140)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(410, 44)
        Me.Panel1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Print Form"
        '
        'RadioButtonPrintForm
        '
        Me.RadioButtonPrintForm.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintForm.Checked = True
        Me.RadioButtonPrintForm.Location = New System.Drawing.Point(217, 7)
        Me.RadioButtonPrintForm.Name = "RadioButtonPrintForm"
        Me.RadioButtonPrintForm.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintForm.TabIndex = 1
        Me.RadioButtonPrintForm.TabStop = True
        Me.RadioButtonPrintForm.Text = "Print"
        Me.RadioButtonPrintForm.UseVisualStyleBackColor = True
        '
        'RadioButtonPrintFormOff
        '
        Me.RadioButtonPrintFormOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonPrintFormOff.Location = New System.Drawing.Point(274, 7)
        Me.RadioButtonPrintFormOff.Name = "RadioButtonPrintFormOff"
        Me.RadioButtonPrintFormOff.Size = New System.Drawing.Size(57, 29)
        Me.RadioButtonPrintFormOff.TabIndex = 2
        Me.RadioButtonPrintFormOff.Text = "Off"
        Me.RadioButtonPrintFormOff.UseVisualStyleBackColor = True
        '
        'NewBusinessRegistrationReceiptPrintForm
        '
        Me.AcceptButton = Me.ButtonPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 236)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewBusinessRegistrationReceiptPrintForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Liens"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents RadioButtonPrintReceiptOff As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrintReceipt As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrintLabelsOff As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrintLabels As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonPrintForm As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPrintFormOff As System.Windows.Forms.RadioButton
End Class
End Namespace
