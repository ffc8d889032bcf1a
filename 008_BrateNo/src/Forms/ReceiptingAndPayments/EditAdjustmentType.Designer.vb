Namespace BrateNo.Forms.ReceiptingAndPayments
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditAdjustmentType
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditAdjustmentType))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxRevenueAccounts = New System.Windows.Forms.ComboBox()
        Me.ComboBoxPaymentType = New System.Windows.Forms.ComboBox()
        Me.GroupBoxType = New System.Windows.Forms.GroupBox()
        Me.RadioButtonNegative = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPositive = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonAffectsCashFalse = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAffectsCashTrue = New System.Windows.Forms.RadioButton()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.GroupBoxType.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Payment Type:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Revenue Account:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Description:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Name:"
        '
        'ComboBoxRevenueAccounts
        '
        Me.ComboBoxRevenueAccounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRevenueAccounts.FormattingEnabled = True
        Me.ComboBoxRevenueAccounts.Location = New System.Drawing.Point(12, 115)
        Me.ComboBoxRevenueAccounts.Name = "ComboBoxRevenueAccounts"
        Me.ComboBoxRevenueAccounts.Size = New System.Drawing.Size(255, 21)
        Me.ComboBoxRevenueAccounts.TabIndex = 2
        '
        'ComboBoxPaymentType
        '
        Me.ComboBoxPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPaymentType.FormattingEnabled = True
        Me.ComboBoxPaymentType.Location = New System.Drawing.Point(12, 159)
        Me.ComboBoxPaymentType.Name = "ComboBoxPaymentType"
        Me.ComboBoxPaymentType.Size = New System.Drawing.Size(125, 21)
        Me.ComboBoxPaymentType.TabIndex = 3
        '
        'GroupBoxType
        '
        Me.GroupBoxType.Controls.Add(Me.RadioButtonNegative)
        Me.GroupBoxType.Controls.Add(Me.RadioButtonPositive)
        Me.GroupBoxType.Location = New System.Drawing.Point(13, 187)
        Me.GroupBoxType.Name = "GroupBoxType"
        Me.GroupBoxType.Size = New System.Drawing.Size(124, 70)
        Me.GroupBoxType.TabIndex = 4
        Me.GroupBoxType.TabStop = False
        Me.GroupBoxType.Text = "Type"
        '
        'RadioButtonNegative
        '
        Me.RadioButtonNegative.AutoSize = True
        Me.RadioButtonNegative.Location = New System.Drawing.Point(15, 43)
        Me.RadioButtonNegative.Name = "RadioButtonNegative"
        Me.RadioButtonNegative.Size = New System.Drawing.Size(68, 17)
        Me.RadioButtonNegative.TabIndex = 1
        Me.RadioButtonNegative.TabStop = True
        Me.RadioButtonNegative.Text = "Negative"
        Me.RadioButtonNegative.UseVisualStyleBackColor = True
        '
        'RadioButtonPositive
        '
        Me.RadioButtonPositive.AutoSize = True
        Me.RadioButtonPositive.Location = New System.Drawing.Point(15, 19)
        Me.RadioButtonPositive.Name = "RadioButtonPositive"
        Me.RadioButtonPositive.Size = New System.Drawing.Size(62, 17)
        Me.RadioButtonPositive.TabIndex = 0
        Me.RadioButtonPositive.TabStop = True
        Me.RadioButtonPositive.Text = "Positive"
        Me.RadioButtonPositive.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonAffectsCashFalse)
        Me.GroupBox1.Controls.Add(Me.RadioButtonAffectsCashTrue)
        Me.GroupBox1.Location = New System.Drawing.Point(143, 187)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(124, 70)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Affects Cash"
        '
        'RadioButtonAffectsCashFalse
        '
        Me.RadioButtonAffectsCashFalse.AutoSize = True
        Me.RadioButtonAffectsCashFalse.Location = New System.Drawing.Point(16, 43)
        Me.RadioButtonAffectsCashFalse.Name = "RadioButtonAffectsCashFalse"
        Me.RadioButtonAffectsCashFalse.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonAffectsCashFalse.TabIndex = 1
        Me.RadioButtonAffectsCashFalse.TabStop = True
        Me.RadioButtonAffectsCashFalse.Text = "No"
        Me.RadioButtonAffectsCashFalse.UseVisualStyleBackColor = True
        '
        'RadioButtonAffectsCashTrue
        '
        Me.RadioButtonAffectsCashTrue.AutoSize = True
        Me.RadioButtonAffectsCashTrue.Location = New System.Drawing.Point(16, 19)
        Me.RadioButtonAffectsCashTrue.Name = "RadioButtonAffectsCashTrue"
        Me.RadioButtonAffectsCashTrue.Size = New System.Drawing.Size(43, 17)
        Me.RadioButtonAffectsCashTrue.TabIndex = 0
        Me.RadioButtonAffectsCashTrue.TabStop = True
        Me.RadioButtonAffectsCashTrue.Text = "Yes"
        Me.RadioButtonAffectsCashTrue.UseVisualStyleBackColor = True
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(111, 266)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 6
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(192, 266)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(13, 31)
        Me.TextBoxName.MaxLength = 50
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(254, 20)
        Me.TextBoxName.TabIndex = 0
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Location = New System.Drawing.Point(12, 72)
        Me.TextBoxDescription.MaxLength = 250
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxDescription.TabIndex = 1
        '
        'EditAdjustmentType
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(280, 299)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBoxDescription)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxType)
        Me.Controls.Add(Me.ComboBoxPaymentType)
        Me.Controls.Add(Me.ComboBoxRevenueAccounts)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EditAdjustmentType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EditAdjustmentType"
        Me.GroupBoxType.ResumeLayout(False)
        Me.GroupBoxType.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxRevenueAccounts As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxPaymentType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonPositive As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNegative As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonAffectsCashFalse As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAffectsCashTrue As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
End Class
End Namespace
