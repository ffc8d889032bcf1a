Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditCashDrawer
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxWorkstation = New System.Windows.Forms.TextBox()
        Me.ButtonUseCurrentWorkstation = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.CheckboxActive = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cash Drawer Name:"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(15, 34)
        Me.TextBoxName.MaxLength = 50
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(252, 20)
        Me.TextBoxName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Default Workstation:"
        '
        'TextBoxWorkstation
        '
        Me.TextBoxWorkstation.Location = New System.Drawing.Point(15, 81)
        Me.TextBoxWorkstation.MaxLength = 50
        Me.TextBoxWorkstation.Name = "TextBoxWorkstation"
        Me.TextBoxWorkstation.Size = New System.Drawing.Size(252, 20)
        Me.TextBoxWorkstation.TabIndex = 3
        '
        'ButtonUseCurrentWorkstation
        '
        Me.ButtonUseCurrentWorkstation.Location = New System.Drawing.Point(15, 107)
        Me.ButtonUseCurrentWorkstation.Name = "ButtonUseCurrentWorkstation"
        Me.ButtonUseCurrentWorkstation.Size = New System.Drawing.Size(100, 23)
        Me.ButtonUseCurrentWorkstation.TabIndex = 4
        Me.ButtonUseCurrentWorkstation.Text = "Use This Station"
        Me.ButtonUseCurrentWorkstation.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(108, 189)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(80, 23)
        Me.ButtonOK.TabIndex = 5
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(193, 189)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 23)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'CheckboxActive
        '
        Me.CheckboxActive.AutoSize = True
        Me.CheckboxActive.Location = New System.Drawing.Point(15, 145)
        Me.CheckboxActive.Name = "CheckboxActive"
        Me.CheckboxActive.Size = New System.Drawing.Size(56, 17)
        Me.CheckboxActive.TabIndex = 7
        Me.CheckboxActive.Text = "Active"
        Me.CheckboxActive.UseVisualStyleBackColor = True
        '
        'EditCashDrawer
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(285, 218)
        Me.Controls.Add(Me.CheckboxActive)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonUseCurrentWorkstation)
        Me.Controls.Add(Me.TextBoxWorkstation)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditCashDrawer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Cash Drawer Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxWorkstation As System.Windows.Forms.TextBox
    Friend WithEvents ButtonUseCurrentWorkstation As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents CheckboxActive As System.Windows.Forms.CheckBox
End Class
End Namespace
