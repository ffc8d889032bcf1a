Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class EditPaymentType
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
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxReference = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxReferenceRequired = New System.Windows.Forms.CheckBox()
        Me.CheckBoxNonChargeDefault = New System.Windows.Forms.CheckBox()
        Me.CheckboxRefundType = New System.Windows.Forms.CheckBox()
        Me.CheckboxDefaultRefund = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(21, 29)
        Me.TextBoxName.MaxLength = 12
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(204, 20)
        Me.TextBoxName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Name:"
        '
        'TextBoxReference
        '
        Me.TextBoxReference.Location = New System.Drawing.Point(21, 70)
        Me.TextBoxReference.MaxLength = 25
        Me.TextBoxReference.Name = "TextBoxReference"
        Me.TextBoxReference.Size = New System.Drawing.Size(204, 20)
        Me.TextBoxReference.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Reference:"
        '
        'CheckBoxReferenceRequired
        '
        Me.CheckBoxReferenceRequired.AutoSize = True
        Me.CheckBoxReferenceRequired.Location = New System.Drawing.Point(21, 109)
        Me.CheckBoxReferenceRequired.Name = "CheckBoxReferenceRequired"
        Me.CheckBoxReferenceRequired.Size = New System.Drawing.Size(117, 17)
        Me.CheckBoxReferenceRequired.TabIndex = 4
        Me.CheckBoxReferenceRequired.Text = "Reference required"
        Me.CheckBoxReferenceRequired.UseVisualStyleBackColor = True
        '
        'CheckBoxNonChargeDefault
        '
        Me.CheckBoxNonChargeDefault.AutoSize = True
        Me.CheckBoxNonChargeDefault.Location = New System.Drawing.Point(21, 132)
        Me.CheckBoxNonChargeDefault.Name = "CheckBoxNonChargeDefault"
        Me.CheckBoxNonChargeDefault.Size = New System.Drawing.Size(117, 17)
        Me.CheckBoxNonChargeDefault.TabIndex = 5
        Me.CheckBoxNonChargeDefault.Text = "Non-charge default"
        Me.CheckBoxNonChargeDefault.UseVisualStyleBackColor = True
        '
        'CheckboxRefundType
        '
        Me.CheckboxRefundType.AutoSize = True
        Me.CheckboxRefundType.Location = New System.Drawing.Point(21, 155)
        Me.CheckboxRefundType.Name = "CheckboxRefundType"
        Me.CheckboxRefundType.Size = New System.Drawing.Size(115, 17)
        Me.CheckboxRefundType.TabIndex = 6
        Me.CheckboxRefundType.Text = "Use as refund type"
        Me.CheckboxRefundType.UseVisualStyleBackColor = True
        '
        'CheckboxDefaultRefund
        '
        Me.CheckboxDefaultRefund.AutoSize = True
        Me.CheckboxDefaultRefund.Location = New System.Drawing.Point(21, 178)
        Me.CheckboxDefaultRefund.Name = "CheckboxDefaultRefund"
        Me.CheckboxDefaultRefund.Size = New System.Drawing.Size(93, 17)
        Me.CheckboxDefaultRefund.TabIndex = 7
        Me.CheckboxDefaultRefund.Text = "Default refund"
        Me.CheckboxDefaultRefund.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(83, 217)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(164, 217)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'EditPaymentType
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(251, 252)
        Me.Controls.Add(Me.TextBoxReference)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.CheckboxDefaultRefund)
        Me.Controls.Add(Me.CheckboxRefundType)
        Me.Controls.Add(Me.CheckBoxNonChargeDefault)
        Me.Controls.Add(Me.CheckBoxReferenceRequired)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditPaymentType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment Type Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxReference As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxReferenceRequired As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxNonChargeDefault As System.Windows.Forms.CheckBox
    Friend WithEvents CheckboxRefundType As System.Windows.Forms.CheckBox
    Friend WithEvents CheckboxDefaultRefund As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button

End Class
End Namespace
