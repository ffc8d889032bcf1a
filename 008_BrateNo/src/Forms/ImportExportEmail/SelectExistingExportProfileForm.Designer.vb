Namespace BrateNo.Forms.ImportExportEmail
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectExistingExportProfileForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectExistingExportProfileForm))
        Me.ComboBoxProfiles = New System.Windows.Forms.ComboBox()
        Me.TextBoxProfileName = New System.Windows.Forms.TextBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonLoadSelectedProfile = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ComboBoxProfiles
        '
        Me.ComboBoxProfiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxProfiles.FormattingEnabled = True
        Me.ComboBoxProfiles.Location = New System.Drawing.Point(14, 41)
        Me.ComboBoxProfiles.Name = "ComboBoxProfiles"
        Me.ComboBoxProfiles.Size = New System.Drawing.Size(258, 21)
        Me.ComboBoxProfiles.TabIndex = 0
        '
        'TextBoxProfileName
        '
        Me.TextBoxProfileName.Location = New System.Drawing.Point(14, 86)
        Me.TextBoxProfileName.Name = "TextBoxProfileName"
        Me.TextBoxProfileName.Size = New System.Drawing.Size(161, 20)
        Me.TextBoxProfileName.TabIndex = 1
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(105, 118)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonLoadSelectedProfile
        '
        Me.ButtonLoadSelectedProfile.Location = New System.Drawing.Point(186, 118)
        Me.ButtonLoadSelectedProfile.Name = "ButtonLoadSelectedProfile"
        Me.ButtonLoadSelectedProfile.Size = New System.Drawing.Size(92, 23)
        Me.ButtonLoadSelectedProfile.TabIndex = 3
        Me.ButtonLoadSelectedProfile.Text = "Copy and Load"
        Me.ButtonLoadSelectedProfile.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Profile to copy:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Name of profile to save:"
        '
        'SelectExistingExportProfileForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(290, 154)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonLoadSelectedProfile)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.TextBoxProfileName)
        Me.Controls.Add(Me.ComboBoxProfiles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectExistingExportProfileForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy Export Profile"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBoxProfiles As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxProfileName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonLoadSelectedProfile As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
