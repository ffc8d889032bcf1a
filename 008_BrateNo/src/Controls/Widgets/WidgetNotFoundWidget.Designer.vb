Namespace BrateNo.Controls.Widgets
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WidgetNotFoundWidget
    Inherits BrateNo.Controls.Core.AWidget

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
        Me.LabelWidgetNotFound = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelWidgetNotFound
        '
        Me.LabelWidgetNotFound.AutoSize = True
        Me.LabelWidgetNotFound.Location = New System.Drawing.Point(26, 62)
        Me.LabelWidgetNotFound.Name = "LabelWidgetNotFound"
        Me.LabelWidgetNotFound.Size = New System.Drawing.Size(91, 13)
        Me.LabelWidgetNotFound.TabIndex = 0
        Me.LabelWidgetNotFound.Text = "Widget not found"
        '
        'WidgetNotFoundWidget
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelWidgetNotFound)
        Me.Name = "WidgetNotFoundWidget"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelWidgetNotFound As System.Windows.Forms.Label
End Class
End Namespace
