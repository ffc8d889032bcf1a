Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviewIntegrationXmlForm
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
    Me.OkButton = New System.Windows.Forms.Button()
    Me.XmlTextBox = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    'OkButton
    '
    Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.OkButton.Location = New System.Drawing.Point(607, 571)
    Me.OkButton.Name = "OkButton"
    Me.OkButton.Size = New System.Drawing.Size(75, 23)
    Me.OkButton.TabIndex = 0
    Me.OkButton.Text = "&OK"
    Me.OkButton.UseVisualStyleBackColor = True
    '
    'XmlTextBox
    '
    Me.XmlTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.XmlTextBox.Location = New System.Drawing.Point(34, 41)
    Me.XmlTextBox.Multiline = True
    Me.XmlTextBox.Name = "XmlTextBox"
    Me.XmlTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
    Me.XmlTextBox.Size = New System.Drawing.Size(622, 499)
    Me.XmlTextBox.TabIndex = 1
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(34, 22)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(386, 17)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "This is the XML that would be sent to the Integration Service"
    '
    'PreviewIntegrationXmlForm
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(694, 606)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.XmlTextBox)
    Me.Controls.Add(Me.OkButton)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "PreviewIntegrationXmlForm"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Preview XML"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents OkButton As System.Windows.Forms.Button
  Friend WithEvents XmlTextBox As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
