Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConcealedLicensesOptionControl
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
        Me.DepartmentComboBox = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.InstrumentComboBox = New System.Windows.Forms.ComboBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.OptionHeader9 = New BrateNo.OptionHeader()
        Me.SuspendLayout()
        '
        'DepartmentComboBox
        '
        Me.DepartmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DepartmentComboBox.FormattingEnabled = True
        Me.DepartmentComboBox.Location = New System.Drawing.Point(26, 79)
        Me.DepartmentComboBox.Name = "DepartmentComboBox"
        Me.DepartmentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.DepartmentComboBox.TabIndex = 90
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(18, 63)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(138, 13)
        Me.Label116.TabIndex = 93
        Me.Label116.Text = "Pistol Licenses Department:"
        '
        'InstrumentComboBox
        '
        Me.InstrumentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InstrumentComboBox.FormattingEnabled = True
        Me.InstrumentComboBox.Location = New System.Drawing.Point(26, 123)
        Me.InstrumentComboBox.Name = "InstrumentComboBox"
        Me.InstrumentComboBox.Size = New System.Drawing.Size(205, 21)
        Me.InstrumentComboBox.TabIndex = 91
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(18, 107)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(169, 13)
        Me.Label114.TabIndex = 92
        Me.Label114.Text = "Pistol Licenses Instrument Default:"
        '
        'OptionHeader9
        '
        Me.OptionHeader9.Caption = "Setup Options"
        Me.OptionHeader9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader9.Location = New System.Drawing.Point(9, 19)
        Me.OptionHeader9.Name = "OptionHeader9"
        Me.OptionHeader9.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader9.TabIndex = 10
        '
        'ConcealedLicensesOptionControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.DepartmentComboBox)
        Me.Controls.Add(Me.Label116)
        Me.Controls.Add(Me.InstrumentComboBox)
        Me.Controls.Add(Me.Label114)
        Me.Controls.Add(Me.OptionHeader9)
        Me.Name = "ConcealedLicensesOptionControl"
        Me.Size = New System.Drawing.Size(666, 381)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OptionHeader9 As BrateNo.OptionHeader
    Friend WithEvents DepartmentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents InstrumentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label114 As System.Windows.Forms.Label

End Class
End Namespace
