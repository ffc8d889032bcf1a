Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditFeeItem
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
        Me.TextBoxFormula = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxAccount = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxLabelCode = New System.Windows.Forms.TextBox()
        Me.CheckBoxSeparateLineItem = New System.Windows.Forms.CheckBox()
        Me.CheckBoxIncludeInMortgageRegistrationReportTotals = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(15, 34)
        Me.TextBoxName.MaxLength = 50
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(340, 20)
        Me.TextBoxName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Formula:"
        '
        'TextBoxFormula
        '
        Me.TextBoxFormula.Location = New System.Drawing.Point(15, 78)
        Me.TextBoxFormula.Multiline = True
        Me.TextBoxFormula.Name = "TextBoxFormula"
        Me.TextBoxFormula.Size = New System.Drawing.Size(340, 60)
        Me.TextBoxFormula.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Account:"
        '
        'ComboBoxAccount
        '
        Me.ComboBoxAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAccount.Location = New System.Drawing.Point(15, 162)
        Me.ComboBoxAccount.Name = "ComboBoxAccount"
        Me.ComboBoxAccount.Size = New System.Drawing.Size(340, 21)
        Me.ComboBoxAccount.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 191)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Label Code:"
        '
        'TextBoxLabelCode
        '
        Me.TextBoxLabelCode.Location = New System.Drawing.Point(15, 207)
        Me.TextBoxLabelCode.MaxLength = 50
        Me.TextBoxLabelCode.Name = "TextBoxLabelCode"
        Me.TextBoxLabelCode.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxLabelCode.TabIndex = 7
        '
        'CheckBoxSeparateLineItem
        '
        Me.CheckBoxSeparateLineItem.AutoSize = True
        Me.CheckBoxSeparateLineItem.Location = New System.Drawing.Point(15, 237)
        Me.CheckBoxSeparateLineItem.Name = "CheckBoxSeparateLineItem"
        Me.CheckBoxSeparateLineItem.Size = New System.Drawing.Size(155, 17)
        Me.CheckBoxSeparateLineItem.TabIndex = 8
        Me.CheckBoxSeparateLineItem.Text = "Show as separate line item"
        Me.CheckBoxSeparateLineItem.UseVisualStyleBackColor = True
        '
        'CheckBoxIncludeInMortgageRegistrationReportTotals
        '
        Me.CheckBoxIncludeInMortgageRegistrationReportTotals.AutoSize = True
        Me.CheckBoxIncludeInMortgageRegistrationReportTotals.Location = New System.Drawing.Point(15, 260)
        Me.CheckBoxIncludeInMortgageRegistrationReportTotals.Name = "CheckBoxIncludeInMortgageRegistrationReportTotals"
        Me.CheckBoxIncludeInMortgageRegistrationReportTotals.Size = New System.Drawing.Size(250, 17)
        Me.CheckBoxIncludeInMortgageRegistrationReportTotals.TabIndex = 9
        Me.CheckBoxIncludeInMortgageRegistrationReportTotals.Text = "Include in mortgage registration report totals"
        Me.CheckBoxIncludeInMortgageRegistrationReportTotals.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(190, 292)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(80, 23)
        Me.ButtonOK.TabIndex = 10
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(275, 292)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 23)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'EditFeeItem
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(367, 324)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.CheckBoxIncludeInMortgageRegistrationReportTotals)
        Me.Controls.Add(Me.CheckBoxSeparateLineItem)
        Me.Controls.Add(Me.TextBoxLabelCode)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBoxAccount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxFormula)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditFeeItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fee Item Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFormula As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxLabelCode As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxSeparateLineItem As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxIncludeInMortgageRegistrationReportTotals As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
End Namespace
