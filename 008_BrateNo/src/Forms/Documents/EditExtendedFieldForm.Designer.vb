Namespace BrateNo.Forms.Documents
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditExtendedFieldForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditExtendedFieldForm))
        Me.TextBoxFieldName = New System.Windows.Forms.TextBox()
        Me.TextBoxMaxLength = New System.Windows.Forms.TextBox()
        Me.TextBoxListValues = New System.Windows.Forms.TextBox()
        Me.TextBoxSortOrder = New System.Windows.Forms.TextBox()
        Me.ComboBoxFieldType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonOk = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBoxFieldName
        '
        Me.TextBoxFieldName.Location = New System.Drawing.Point(17, 33)
        Me.TextBoxFieldName.MaxLength = 30
        Me.TextBoxFieldName.Name = "TextBoxFieldName"
        Me.TextBoxFieldName.Size = New System.Drawing.Size(261, 20)
        Me.TextBoxFieldName.TabIndex = 1
        '
        'TextBoxMaxLength
        '
        Me.TextBoxMaxLength.Location = New System.Drawing.Point(17, 123)
        Me.TextBoxMaxLength.Name = "TextBoxMaxLength"
        Me.TextBoxMaxLength.Size = New System.Drawing.Size(261, 20)
        Me.TextBoxMaxLength.TabIndex = 5
        '
        'TextBoxListValues
        '
        Me.TextBoxListValues.Location = New System.Drawing.Point(17, 170)
        Me.TextBoxListValues.Name = "TextBoxListValues"
        Me.TextBoxListValues.Size = New System.Drawing.Size(261, 20)
        Me.TextBoxListValues.TabIndex = 7
        '
        'TextBoxSortOrder
        '
        Me.TextBoxSortOrder.Location = New System.Drawing.Point(17, 218)
        Me.TextBoxSortOrder.Name = "TextBoxSortOrder"
        Me.TextBoxSortOrder.Size = New System.Drawing.Size(261, 20)
        Me.TextBoxSortOrder.TabIndex = 9
        '
        'ComboBoxFieldType
        '
        Me.ComboBoxFieldType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFieldType.FormattingEnabled = True
        Me.ComboBoxFieldType.Location = New System.Drawing.Point(17, 76)
        Me.ComboBoxFieldType.MaxLength = 4
        Me.ComboBoxFieldType.Name = "ComboBoxFieldType"
        Me.ComboBoxFieldType.Size = New System.Drawing.Size(261, 21)
        Me.ComboBoxFieldType.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Field Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Max Length:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Field Type:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "List Values:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Sort Order:"
        '
        'ButtonOk
        '
        Me.ButtonOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOk.Location = New System.Drawing.Point(129, 262)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 10
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(210, 262)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'EditExtendedFieldForm
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(297, 297)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBoxFieldType)
        Me.Controls.Add(Me.TextBoxSortOrder)
        Me.Controls.Add(Me.TextBoxListValues)
        Me.Controls.Add(Me.TextBoxMaxLength)
        Me.Controls.Add(Me.TextBoxFieldName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditExtendedFieldForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Extended Field"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxFieldName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMaxLength As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxListValues As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSortOrder As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxFieldType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
End Namespace
