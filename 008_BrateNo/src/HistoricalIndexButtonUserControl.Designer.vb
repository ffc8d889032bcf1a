Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class HistoricalIndexButtonUserControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.NavigationLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'NavigationLabel
        '
        Me.NavigationLabel.BackColor = System.Drawing.Color.Transparent
        Me.NavigationLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NavigationLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NavigationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationLabel.Location = New System.Drawing.Point(0, 0)
        Me.NavigationLabel.Margin = New System.Windows.Forms.Padding(3)
        Me.NavigationLabel.Name = "NavigationLabel"
        Me.NavigationLabel.Size = New System.Drawing.Size(297, 29)
        Me.NavigationLabel.TabIndex = 0
        Me.NavigationLabel.Text = "Test Label"
        Me.NavigationLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HistoricalIndexButtonUserControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.BetterGradientBlueButton1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.NavigationLabel)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "HistoricalIndexButtonUserControl"
        Me.Size = New System.Drawing.Size(297, 29)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NavigationLabel As System.Windows.Forms.Label

End Class
End Namespace
