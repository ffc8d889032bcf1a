Namespace BrateNo.Forms.Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CropOptionsDialogForm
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
        Me.RadioButtonLegal = New System.Windows.Forms.RadioButton()
        Me.RadioButtonLetter = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOriginal = New System.Windows.Forms.RadioButton()
        Me.CheckBoxLandscape = New System.Windows.Forms.CheckBox()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.RadioButtonFreeForm = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonFreeForm)
        Me.GroupBox1.Controls.Add(Me.RadioButtonLegal)
        Me.GroupBox1.Controls.Add(Me.RadioButtonLetter)
        Me.GroupBox1.Controls.Add(Me.RadioButtonOriginal)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(159, 119)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choose Crop Size:"
        '
        'RadioButtonLegal
        '
        Me.RadioButtonLegal.AutoSize = True
        Me.RadioButtonLegal.Location = New System.Drawing.Point(10, 68)
        Me.RadioButtonLegal.Name = "RadioButtonLegal"
        Me.RadioButtonLegal.Size = New System.Drawing.Size(51, 17)
        Me.RadioButtonLegal.TabIndex = 2
        Me.RadioButtonLegal.Text = "Legal"
        Me.RadioButtonLegal.UseVisualStyleBackColor = True
        '
        'RadioButtonLetter
        '
        Me.RadioButtonLetter.AutoSize = True
        Me.RadioButtonLetter.Location = New System.Drawing.Point(10, 44)
        Me.RadioButtonLetter.Name = "RadioButtonLetter"
        Me.RadioButtonLetter.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonLetter.TabIndex = 1
        Me.RadioButtonLetter.Text = "Letter"
        Me.RadioButtonLetter.UseVisualStyleBackColor = True
        '
        'RadioButtonOriginal
        '
        Me.RadioButtonOriginal.AutoSize = True
        Me.RadioButtonOriginal.Checked = True
        Me.RadioButtonOriginal.Location = New System.Drawing.Point(10, 20)
        Me.RadioButtonOriginal.Name = "RadioButtonOriginal"
        Me.RadioButtonOriginal.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonOriginal.TabIndex = 0
        Me.RadioButtonOriginal.TabStop = True
        Me.RadioButtonOriginal.Text = "Original"
        Me.RadioButtonOriginal.UseVisualStyleBackColor = True
        '
        'CheckBoxLandscape
        '
        Me.CheckBoxLandscape.AutoSize = True
        Me.CheckBoxLandscape.Location = New System.Drawing.Point(12, 133)
        Me.CheckBoxLandscape.Name = "CheckBoxLandscape"
        Me.CheckBoxLandscape.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxLandscape.TabIndex = 1
        Me.CheckBoxLandscape.Text = "Landscape"
        Me.CheckBoxLandscape.UseVisualStyleBackColor = True
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.Location = New System.Drawing.Point(12, 161)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 2
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(96, 161)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'RadioButtonFreeForm
        '
        Me.RadioButtonFreeForm.AutoSize = True
        Me.RadioButtonFreeForm.Location = New System.Drawing.Point(11, 91)
        Me.RadioButtonFreeForm.Name = "RadioButtonFreeForm"
        Me.RadioButtonFreeForm.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonFreeForm.TabIndex = 3
        Me.RadioButtonFreeForm.Text = "Free Form"
        Me.RadioButtonFreeForm.UseVisualStyleBackColor = True
        '
        'CropOptionsDialogForm
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(187, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.CheckBoxLandscape)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "CropOptionsDialogForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Crop Size"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonLegal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonLetter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOriginal As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxLandscape As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents RadioButtonFreeForm As RadioButton
End Class
End Namespace
