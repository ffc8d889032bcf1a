Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class eRecordingVendorEditorForm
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
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CodeTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UsernameTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RetypePasswordTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PaymentTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ManageCustomerButton = New System.Windows.Forms.Button()
        Me.AddressTwoTextBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.ZipCodeTextBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.StateComboBox = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.CityTextBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.AddressOneTextBox = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.CustomerNameComboBox = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel4 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel()
        Me.UltraLabel14 = New Infragistics.Win.Misc.UltraLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameComboBox = New System.Windows.Forms.ComboBox()
        Me.MessageLabel = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TogglePreferredLinkButton = New System.Windows.Forms.LinkLabel()
        Me.SubtextLabel = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout
        Me.GroupBox2.SuspendLayout
        Me.GroupBox3.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.SuspendLayout
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(327, 351)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = true
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.CancelButton.Location = New System.Drawing.Point(408, 351)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton.TabIndex = 4
        Me.CancelButton.Text = "Cancel"
        Me.CancelButton.UseVisualStyleBackColor = true
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(14, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Name:"
        '
        'CodeTextBox
        '
        Me.CodeTextBox.Enabled = false
        Me.CodeTextBox.Location = New System.Drawing.Point(205, 38)
        Me.CodeTextBox.MaxLength = 10
        Me.CodeTextBox.Name = "CodeTextBox"
        Me.CodeTextBox.Size = New System.Drawing.Size(94, 20)
        Me.CodeTextBox.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(207, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Code:"
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.Location = New System.Drawing.Point(16, 36)
        Me.UsernameTextBox.MaxLength = 100
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(170, 20)
        Me.UsernameTextBox.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(13, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Username:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RetypePasswordTextBox)
        Me.GroupBox1.Controls.Add(Me.PasswordTextBox)
        Me.GroupBox1.Controls.Add(Me.UsernameTextBox)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(283, 138)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 165)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = false
        '
        'RetypePasswordTextBox
        '
        Me.RetypePasswordTextBox.Location = New System.Drawing.Point(16, 124)
        Me.RetypePasswordTextBox.MaxLength = 100
        Me.RetypePasswordTextBox.Name = "RetypePasswordTextBox"
        Me.RetypePasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.RetypePasswordTextBox.Size = New System.Drawing.Size(170, 20)
        Me.RetypePasswordTextBox.TabIndex = 2
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(16, 81)
        Me.PasswordTextBox.MaxLength = 100
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(170, 20)
        Me.PasswordTextBox.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(15, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "* Re-Type Password:"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(15, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "* Password:"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(313, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Payment Type:"
        '
        'PaymentTypeComboBox
        '
        Me.PaymentTypeComboBox.FormattingEnabled = true
        Me.PaymentTypeComboBox.Location = New System.Drawing.Point(316, 38)
        Me.PaymentTypeComboBox.MaxLength = 10
        Me.PaymentTypeComboBox.Name = "PaymentTypeComboBox"
        Me.PaymentTypeComboBox.Size = New System.Drawing.Size(140, 21)
        Me.PaymentTypeComboBox.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ManageCustomerButton)
        Me.GroupBox2.Controls.Add(Me.AddressTwoTextBox)
        Me.GroupBox2.Controls.Add(Me.ZipCodeTextBox)
        Me.GroupBox2.Controls.Add(Me.StateComboBox)
        Me.GroupBox2.Controls.Add(Me.CityTextBox)
        Me.GroupBox2.Controls.Add(Me.AddressOneTextBox)
        Me.GroupBox2.Controls.Add(Me.CustomerNameComboBox)
        Me.GroupBox2.Controls.Add(Me.UltraLabel7)
        Me.GroupBox2.Controls.Add(Me.UltraLabel6)
        Me.GroupBox2.Controls.Add(Me.UltraLabel5)
        Me.GroupBox2.Controls.Add(Me.UltraLabel4)
        Me.GroupBox2.Controls.Add(Me.UltraLabel3)
        Me.GroupBox2.Controls.Add(Me.UltraLabel14)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(13, 138)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(255, 236)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Customer"
        '
        'ManageCustomerButton
        '
        Me.ManageCustomerButton.Location = New System.Drawing.Point(16, 196)
        Me.ManageCustomerButton.Name = "ManageCustomerButton"
        Me.ManageCustomerButton.Size = New System.Drawing.Size(224, 24)
        Me.ManageCustomerButton.TabIndex = 12
        Me.ManageCustomerButton.Text = "Manage Customers..."
        Me.ManageCustomerButton.UseVisualStyleBackColor = true
        '
        'AddressTwoTextBox
        '
        Me.AddressTwoTextBox.AutoSize = true
        Me.AddressTwoTextBox.Location = New System.Drawing.Point(16, 120)
        Me.AddressTwoTextBox.MaxLength = 50
        Me.AddressTwoTextBox.Name = "AddressTwoTextBox"
        Me.AddressTwoTextBox.Size = New System.Drawing.Size(224, 21)
        Me.AddressTwoTextBox.TabIndex = 5
        '
        'ZipCodeTextBox
        '
        Me.ZipCodeTextBox.AutoSize = true
        Me.ZipCodeTextBox.Location = New System.Drawing.Point(176, 160)
        Me.ZipCodeTextBox.MaxLength = 10
        Me.ZipCodeTextBox.Name = "ZipCodeTextBox"
        Me.ZipCodeTextBox.Size = New System.Drawing.Size(64, 21)
        Me.ZipCodeTextBox.TabIndex = 7
        '
        'StateComboBox
        '
        Me.StateComboBox.AutoComplete = true
        Me.StateComboBox.AutoSize = true
        Me.StateComboBox.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.StateComboBox.Location = New System.Drawing.Point(112, 160)
        Me.StateComboBox.MaxLength = 2
        Me.StateComboBox.Name = "StateComboBox"
        Me.StateComboBox.Size = New System.Drawing.Size(56, 21)
        Me.StateComboBox.TabIndex = 11
        Me.StateComboBox.Text = Nothing
        '
        'CityTextBox
        '
        Me.CityTextBox.AutoSize = true
        Me.CityTextBox.Location = New System.Drawing.Point(16, 160)
        Me.CityTextBox.MaxLength = 50
        Me.CityTextBox.Name = "CityTextBox"
        Me.CityTextBox.Size = New System.Drawing.Size(88, 21)
        Me.CityTextBox.TabIndex = 9
        '
        'AddressOneTextBox
        '
        Me.AddressOneTextBox.AutoSize = true
        Me.AddressOneTextBox.Location = New System.Drawing.Point(16, 80)
        Me.AddressOneTextBox.MaxLength = 50
        Me.AddressOneTextBox.Name = "AddressOneTextBox"
        Me.AddressOneTextBox.Size = New System.Drawing.Size(224, 21)
        Me.AddressOneTextBox.TabIndex = 3
        '
        'CustomerNameComboBox
        '
        Me.CustomerNameComboBox.AutoComplete = true
        Me.CustomerNameComboBox.AutoSize = true
        Me.CustomerNameComboBox.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        Me.CustomerNameComboBox.Location = New System.Drawing.Point(17, 37)
        Me.CustomerNameComboBox.MaxLength = 50
        Me.CustomerNameComboBox.Name = "CustomerNameComboBox"
        Me.CustomerNameComboBox.Size = New System.Drawing.Size(224, 21)
        Me.CustomerNameComboBox.TabIndex = 1
        Me.CustomerNameComboBox.Text = Nothing
        '
        'UltraLabel7
        '
        Me.UltraLabel7.Location = New System.Drawing.Point(16, 104)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel7.TabIndex = 4
        Me.UltraLabel7.Text = "Address 2:"
        '
        'UltraLabel6
        '
        Me.UltraLabel6.Location = New System.Drawing.Point(176, 144)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(24, 16)
        Me.UltraLabel6.TabIndex = 6
        Me.UltraLabel6.Text = "Zip:"
        '
        'UltraLabel5
        '
        Me.UltraLabel5.Location = New System.Drawing.Point(112, 144)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(40, 16)
        Me.UltraLabel5.TabIndex = 10
        Me.UltraLabel5.Text = "State:"
        '
        'UltraLabel4
        '
        Me.UltraLabel4.Location = New System.Drawing.Point(16, 144)
        Me.UltraLabel4.Name = "UltraLabel4"
        Me.UltraLabel4.Size = New System.Drawing.Size(32, 16)
        Me.UltraLabel4.TabIndex = 8
        Me.UltraLabel4.Text = "City:"
        '
        'UltraLabel3
        '
        Me.UltraLabel3.Location = New System.Drawing.Point(16, 64)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(64, 16)
        Me.UltraLabel3.TabIndex = 2
        Me.UltraLabel3.Text = "Address 1:"
        '
        'UltraLabel14
        '
        Me.UltraLabel14.Location = New System.Drawing.Point(17, 21)
        Me.UltraLabel14.Name = "UltraLabel14"
        Me.UltraLabel14.Size = New System.Drawing.Size(56, 16)
        Me.UltraLabel14.TabIndex = 0
        Me.UltraLabel14.Text = "Name:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NameTextBox)
        Me.GroupBox3.Controls.Add(Me.NameComboBox)
        Me.GroupBox3.Controls.Add(Me.PaymentTypeComboBox)
        Me.GroupBox3.Controls.Add(Me.CodeTextBox)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 65)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(470, 67)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "Vendor"
        '
        'NameTextBox
        '
        Me.NameTextBox.Location = New System.Drawing.Point(16, 38)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(170, 20)
        Me.NameTextBox.TabIndex = 0
        Me.NameTextBox.Visible = false
        '
        'NameComboBox
        '
        Me.NameComboBox.DisplayMember = "Key"
        Me.NameComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NameComboBox.FormattingEnabled = true
        Me.NameComboBox.Location = New System.Drawing.Point(16, 38)
        Me.NameComboBox.Name = "NameComboBox"
        Me.NameComboBox.Size = New System.Drawing.Size(170, 21)
        Me.NameComboBox.TabIndex = 0
        Me.NameComboBox.ValueMember = "Value"
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoSize = true
        Me.MessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MessageLabel.Location = New System.Drawing.Point(13, 4)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Size = New System.Drawing.Size(418, 17)
        Me.MessageLabel.TabIndex = 5
        Me.MessageLabel.Text = "The vendors listed below are Ixrolia’s Preferred Partners."
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TogglePreferredLinkButton)
        Me.Panel1.Controls.Add(Me.MessageLabel)
        Me.Panel1.Controls.Add(Me.SubtextLabel)
        Me.Panel1.Location = New System.Drawing.Point(13, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 47)
        Me.Panel1.TabIndex = 7
        '
        'TogglePreferredLinkButton
        '
        Me.TogglePreferredLinkButton.AutoSize = true
        Me.TogglePreferredLinkButton.Location = New System.Drawing.Point(270, 25)
        Me.TogglePreferredLinkButton.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TogglePreferredLinkButton.Name = "TogglePreferredLinkButton"
        Me.TogglePreferredLinkButton.Size = New System.Drawing.Size(31, 13)
        Me.TogglePreferredLinkButton.TabIndex = 7
        Me.TogglePreferredLinkButton.TabStop = true
        Me.TogglePreferredLinkButton.Text = "here."
        '
        'SubtextLabel
        '
        Me.SubtextLabel.AutoSize = true
        Me.SubtextLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.SubtextLabel.Location = New System.Drawing.Point(14, 23)
        Me.SubtextLabel.Margin = New System.Windows.Forms.Padding(0)
        Me.SubtextLabel.Name = "SubtextLabel"
        Me.SubtextLabel.Size = New System.Drawing.Size(257, 15)
        Me.SubtextLabel.TabIndex = 6
        Me.SubtextLabel.Text = "If you would like to add a different vendor, click"
        '
        'eRecordingVendorEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 388)
        Me.ControlBox = false
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "eRecordingVendorEditorForm"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add eVendor"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RetypePasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PaymentTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ManageCustomerButton As System.Windows.Forms.Button
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents AddressTwoTextBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel4 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents ZipCodeTextBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents StateComboBox As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents CityTextBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents AddressOneTextBox As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel14 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents CustomerNameComboBox As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents NameComboBox As ComboBox
    Friend WithEvents MessageLabel As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents NameTextBox As TextBox
    Friend WithEvents SubtextLabel As Label
    Friend WithEvents TogglePreferredLinkButton As LinkLabel
End Class
End Namespace
