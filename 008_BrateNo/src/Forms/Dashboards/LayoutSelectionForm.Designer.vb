Namespace BrateNo.Forms.Dashboards
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LayoutSelectionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LayoutSelectionForm))
        Me.OkButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.SingleStackRadioButton = New System.Windows.Forms.RadioButton()
        Me.TwoColumnRadioButton = New System.Windows.Forms.RadioButton()
        Me.WideLeftRadioButton = New System.Windows.Forms.RadioButton()
        Me.WideRightRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButtonThreeColumn = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(549, 168)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 5
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(630, 168)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 6
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'SingleStackRadioButton
        '
        Me.SingleStackRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.SingleStackRadioButton.BackColor = System.Drawing.Color.White
        Me.SingleStackRadioButton.Image = Global.My.Resources.Resources.SingleStackDashboard
        Me.SingleStackRadioButton.Location = New System.Drawing.Point(23, 40)
        Me.SingleStackRadioButton.Name = "SingleStackRadioButton"
        Me.SingleStackRadioButton.Size = New System.Drawing.Size(132, 108)
        Me.SingleStackRadioButton.TabIndex = 0
        Me.SingleStackRadioButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SingleStackRadioButton.UseVisualStyleBackColor = False
        '
        'TwoColumnRadioButton
        '
        Me.TwoColumnRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.TwoColumnRadioButton.BackColor = System.Drawing.Color.White
        Me.TwoColumnRadioButton.Image = Global.My.Resources.Resources.TwoStackDashboard
        Me.TwoColumnRadioButton.Location = New System.Drawing.Point(157, 40)
        Me.TwoColumnRadioButton.Name = "TwoColumnRadioButton"
        Me.TwoColumnRadioButton.Size = New System.Drawing.Size(132, 108)
        Me.TwoColumnRadioButton.TabIndex = 1
        Me.TwoColumnRadioButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TwoColumnRadioButton.UseVisualStyleBackColor = False
        '
        'WideLeftRadioButton
        '
        Me.WideLeftRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.WideLeftRadioButton.BackColor = System.Drawing.Color.White
        Me.WideLeftRadioButton.Image = CType(resources.GetObject("WideLeftRadioButton.Image"), System.Drawing.Image)
        Me.WideLeftRadioButton.Location = New System.Drawing.Point(425, 40)
        Me.WideLeftRadioButton.Name = "WideLeftRadioButton"
        Me.WideLeftRadioButton.Size = New System.Drawing.Size(132, 108)
        Me.WideLeftRadioButton.TabIndex = 3
        Me.WideLeftRadioButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.WideLeftRadioButton.UseVisualStyleBackColor = False
        '
        'WideRightRadioButton
        '
        Me.WideRightRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.WideRightRadioButton.BackColor = System.Drawing.Color.White
        Me.WideRightRadioButton.Image = CType(resources.GetObject("WideRightRadioButton.Image"), System.Drawing.Image)
        Me.WideRightRadioButton.Location = New System.Drawing.Point(559, 40)
        Me.WideRightRadioButton.Name = "WideRightRadioButton"
        Me.WideRightRadioButton.Size = New System.Drawing.Size(132, 108)
        Me.WideRightRadioButton.TabIndex = 4
        Me.WideRightRadioButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.WideRightRadioButton.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-1, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(716, 32)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Select Layout"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'RadioButtonThreeColumn
        '
        Me.RadioButtonThreeColumn.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonThreeColumn.BackColor = System.Drawing.Color.White
        Me.RadioButtonThreeColumn.Image = Global.My.Resources.Resources.ThreeStackDashboard
        Me.RadioButtonThreeColumn.Location = New System.Drawing.Point(291, 40)
        Me.RadioButtonThreeColumn.Name = "RadioButtonThreeColumn"
        Me.RadioButtonThreeColumn.Size = New System.Drawing.Size(132, 108)
        Me.RadioButtonThreeColumn.TabIndex = 2
        Me.RadioButtonThreeColumn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButtonThreeColumn.UseVisualStyleBackColor = False
        '
        'LayoutSelectionForm
        '
        Me.AcceptButton = Me.OkButton
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(704, 190)
        Me.ControlBox = False
        Me.Controls.Add(Me.RadioButtonThreeColumn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.WideRightRadioButton)
        Me.Controls.Add(Me.WideLeftRadioButton)
        Me.Controls.Add(Me.TwoColumnRadioButton)
        Me.Controls.Add(Me.SingleStackRadioButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "LayoutSelectionForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents SingleStackRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TwoColumnRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents WideLeftRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents WideRightRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents RadioButtonThreeColumn As RadioButton
End Class
End Namespace
