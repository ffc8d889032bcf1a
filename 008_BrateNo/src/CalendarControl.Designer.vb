Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CalendarControl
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
        Me.MainCalendar = New System.Windows.Forms.MonthCalendar()
        Me.SuspendLayout()
        '
        'MainCalendar
        '
        Me.MainCalendar.Location = New System.Drawing.Point(0, 0)
        Me.MainCalendar.Margin = New System.Windows.Forms.Padding(1)
        Me.MainCalendar.MaxSelectionCount = 1
        Me.MainCalendar.Name = "MainCalendar"
        Me.MainCalendar.ShowTodayCircle = False
        Me.MainCalendar.TabIndex = 0
        '
        'CalendarControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.MainCalendar)
        Me.DoubleBuffered = True
        Me.Name = "CalendarControl"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(229, 164)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MainCalendar As System.Windows.Forms.MonthCalendar
End Class
End Namespace
