Namespace BrateNo.Controls.Options
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PublicPrintingOptionsControl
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
        Me.OptionHeader9 = New BrateNo.OptionHeader()
        Me.ComboBoxDepartments = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.ComboBoxInstruments = New System.Windows.Forms.ComboBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'OptionHeader9
        '
        Me.OptionHeader9.Caption = "Public Printing Options"
        Me.OptionHeader9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHeader9.Location = New System.Drawing.Point(9, 19)
        Me.OptionHeader9.Name = "OptionHeader9"
        Me.OptionHeader9.Size = New System.Drawing.Size(642, 24)
        Me.OptionHeader9.TabIndex = 10
        '
        'ComboBoxDepartments
        '
        Me.ComboBoxDepartments.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDepartments.FormattingEnabled = True
        Me.ComboBoxDepartments.Location = New System.Drawing.Point(26, 79)
        Me.ComboBoxDepartments.Name = "ComboBoxDepartments"
        Me.ComboBoxDepartments.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxDepartments.TabIndex = 90
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(18, 63)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(135, 13)
        Me.Label116.TabIndex = 93
        Me.Label116.Text = "Public Printing Department:"
        '
        'ComboBoxInstruments
        '
        Me.ComboBoxInstruments.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxInstruments.FormattingEnabled = True
        Me.ComboBoxInstruments.Location = New System.Drawing.Point(26, 123)
        Me.ComboBoxInstruments.Name = "ComboBoxInstruments"
        Me.ComboBoxInstruments.Size = New System.Drawing.Size(205, 21)
        Me.ComboBoxInstruments.TabIndex = 91
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(18, 107)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(166, 13)
        Me.Label114.TabIndex = 92
        Me.Label114.Text = "Public Printing Receipt Item:"
        '
        'PublicPrintingOptionsControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.ComboBoxDepartments)
        Me.Controls.Add(Me.Label116)
        Me.Controls.Add(Me.ComboBoxInstruments)
        Me.Controls.Add(Me.Label114)
        Me.Controls.Add(Me.OptionHeader9)
        Me.Name = "PublicPrintingOptionsControl"
        Me.Size = New System.Drawing.Size(666, 381)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents OptionHeader9 As BrateNo.OptionHeader
    Friend WithEvents ComboBoxDepartments As System.Windows.Forms.ComboBox
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxInstruments As System.Windows.Forms.ComboBox
    Friend WithEvents Label114 As System.Windows.Forms.Label

End Class
End Namespace
