Namespace BrateNo.Forms.Dashboards
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewDashboardForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NewDashboardForm))
        Me.WideRightRadioButton = New System.Windows.Forms.RadioButton()
        Me.WideLeftRadioButton = New System.Windows.Forms.RadioButton()
        Me.TwoColumnRadioButton = New System.Windows.Forms.RadioButton()
        Me.SingleStackRadioButton = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.OkButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.SharedCheckBox = New System.Windows.Forms.CheckBox()
        Me.RadioButtonThreeColumn = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'WideRightRadioButton
        '
        Me.WideRightRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.WideRightRadioButton.BackColor = System.Drawing.Color.White
        Me.WideRightRadioButton.BackgroundImage = CType(resources.GetObject("WideRightRadioButton.BackgroundImage"), System.Drawing.Image)
        Me.WideRightRadioButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.WideRightRadioButton.Location = New System.Drawing.Point(310, 162)
        Me.WideRightRadioButton.Name = "WideRightRadioButton"
        Me.WideRightRadioButton.Size = New System.Drawing.Size(71, 70)
        Me.WideRightRadioButton.TabIndex = 6
        Me.WideRightRadioButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.WideRightRadioButton.UseVisualStyleBackColor = False
        '
        'WideLeftRadioButton
        '
        Me.WideLeftRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.WideLeftRadioButton.BackColor = System.Drawing.Color.White
        Me.WideLeftRadioButton.BackgroundImage = CType(resources.GetObject("WideLeftRadioButton.BackgroundImage"), System.Drawing.Image)
        Me.WideLeftRadioButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.WideLeftRadioButton.Location = New System.Drawing.Point(237, 162)
        Me.WideLeftRadioButton.Name = "WideLeftRadioButton"
        Me.WideLeftRadioButton.Size = New System.Drawing.Size(71, 70)
        Me.WideLeftRadioButton.TabIndex = 5
        Me.WideLeftRadioButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.WideLeftRadioButton.UseVisualStyleBackColor = False
        '
        'TwoColumnRadioButton
        '
        Me.TwoColumnRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.TwoColumnRadioButton.BackColor = System.Drawing.Color.White
        Me.TwoColumnRadioButton.BackgroundImage = My.Resources.Resources.TwoStackDashboard
        Me.TwoColumnRadioButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TwoColumnRadioButton.Checked = True
        Me.TwoColumnRadioButton.Location = New System.Drawing.Point(91, 162)
        Me.TwoColumnRadioButton.Name = "TwoColumnRadioButton"
        Me.TwoColumnRadioButton.Size = New System.Drawing.Size(71, 70)
        Me.TwoColumnRadioButton.TabIndex = 3
        Me.TwoColumnRadioButton.TabStop = True
        Me.TwoColumnRadioButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.TwoColumnRadioButton.UseVisualStyleBackColor = False
        '
        'SingleStackRadioButton
        '
        Me.SingleStackRadioButton.Appearance = System.Windows.Forms.Appearance.Button
        Me.SingleStackRadioButton.BackColor = System.Drawing.Color.White
        Me.SingleStackRadioButton.BackgroundImage = My.Resources.Resources.SingleStackDashboard
        Me.SingleStackRadioButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.SingleStackRadioButton.Location = New System.Drawing.Point(18, 162)
        Me.SingleStackRadioButton.Name = "SingleStackRadioButton"
        Me.SingleStackRadioButton.Size = New System.Drawing.Size(71, 70)
        Me.SingleStackRadioButton.TabIndex = 2
        Me.SingleStackRadioButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.SingleStackRadioButton.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-1, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(418, 25)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Layout"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(314, 250)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 8
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = True
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(233, 250)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(75, 23)
        Me.OkButton.TabIndex = 7
        Me.OkButton.Text = "OK"
        Me.OkButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(18, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Dashboard Name:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(-1, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(405, 25)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Create Custom Dashboard"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'NameTextBox
        '
        Me.NameTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.NameTextBox.Location = New System.Drawing.Point(21, 66)
        Me.NameTextBox.MaxLength = 50
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(358, 23)
        Me.NameTextBox.TabIndex = 0
        '
        'SharedCheckBox
        '
        Me.SharedCheckBox.AutoSize = True
        Me.SharedCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SharedCheckBox.Location = New System.Drawing.Point(25, 97)
        Me.SharedCheckBox.Name = "SharedCheckBox"
        Me.SharedCheckBox.Size = New System.Drawing.Size(215, 17)
        Me.SharedCheckBox.TabIndex = 1
        Me.SharedCheckBox.Text = "Allow other users to view this dashboard"
        Me.SharedCheckBox.UseVisualStyleBackColor = True
        '
        'RadioButtonThreeColumn
        '
        Me.RadioButtonThreeColumn.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButtonThreeColumn.BackColor = System.Drawing.Color.White
        Me.RadioButtonThreeColumn.BackgroundImage = My.Resources.Resources.ThreeStackDashboard
        Me.RadioButtonThreeColumn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButtonThreeColumn.Location = New System.Drawing.Point(164, 162)
        Me.RadioButtonThreeColumn.Name = "RadioButtonThreeColumn"
        Me.RadioButtonThreeColumn.Size = New System.Drawing.Size(71, 70)
        Me.RadioButtonThreeColumn.TabIndex = 4
        Me.RadioButtonThreeColumn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.RadioButtonThreeColumn.UseVisualStyleBackColor = False
        '
        'NewDashboardForm
        '
        Me.AcceptButton = Me.OkButton
        MyBase.CancelButton = Me.CancelButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 277)
        Me.ControlBox = False
        Me.Controls.Add(Me.RadioButtonThreeColumn)
        Me.Controls.Add(Me.SharedCheckBox)
        Me.Controls.Add(Me.NameTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.WideRightRadioButton)
        Me.Controls.Add(Me.WideLeftRadioButton)
        Me.Controls.Add(Me.TwoColumnRadioButton)
        Me.Controls.Add(Me.SingleStackRadioButton)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "NewDashboardForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WideRightRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents WideLeftRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TwoColumnRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents SingleStackRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SharedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButtonThreeColumn As System.Windows.Forms.RadioButton

End Class
End Namespace
