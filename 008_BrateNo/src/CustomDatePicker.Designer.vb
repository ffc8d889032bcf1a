Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomDatePicker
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
        Me.CalendarPictureBox = New System.Windows.Forms.PictureBox()
        Me.DateTextBox = New System.Windows.Forms.TextBox()
        CType(Me.CalendarPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CalendarPictureBox
        '
        Me.CalendarPictureBox.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CalendarPictureBox.Image = My.Resources.Resources.blue_calendar_20
        Me.CalendarPictureBox.Location = New System.Drawing.Point(130, 0)
        Me.CalendarPictureBox.Margin = New System.Windows.Forms.Padding(0)
        Me.CalendarPictureBox.Name = "CalendarPictureBox"
        Me.CalendarPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.CalendarPictureBox.TabIndex = 0
        Me.CalendarPictureBox.TabStop = False
        '
        'DateTextBox
        '
        Me.DateTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTextBox.Location = New System.Drawing.Point(0, 0)
        Me.DateTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.DateTextBox.Name = "DateTextBox"
        Me.DateTextBox.Size = New System.Drawing.Size(127, 20)
        Me.DateTextBox.TabIndex = 1
        '
        'CustomDatePicker
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.DateTextBox)
        Me.Controls.Add(Me.CalendarPictureBox)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CustomDatePicker"
        Me.Size = New System.Drawing.Size(150, 20)
        CType(Me.CalendarPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CalendarPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DateTextBox As System.Windows.Forms.TextBox

End Class
End Namespace
