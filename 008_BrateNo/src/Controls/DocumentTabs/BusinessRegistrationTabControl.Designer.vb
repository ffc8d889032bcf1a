Namespace BrateNo.Controls.DocumentTabs
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BusinessRegistrationTabControl
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BusinessRegistrationTabControl))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BusinessNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.AddressTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BusinessStateComboBox = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.BusinessCityTextBox = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.BusinessZipTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PhoneTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FaxTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MailingZipTextBox = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MailingCityTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MailingStateComboBox = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MailingAddressTextBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ExpirationDatePicker = New CustomDatePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DissolutionDatePicker = New CustomDatePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PreviousPictureBox = New System.Windows.Forms.PictureBox()
        Me.NextPictureBox = New System.Windows.Forms.PictureBox()
        Me.BusinessCardUserControl1 = New BusinessCardUserControl()
        Me.OwnerCountLabel = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.BusinessTypeTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PreviousPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NextPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(189, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Business Type:"
        '
        'BusinessNameTextBox
        '
        Me.BusinessNameTextBox.Location = New System.Drawing.Point(6, 20)
        Me.BusinessNameTextBox.MaxLength = 50
        Me.BusinessNameTextBox.Name = "BusinessNameTextBox"
        Me.BusinessNameTextBox.Size = New System.Drawing.Size(180, 20)
        Me.BusinessNameTextBox.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Business Name:"
        '
        'AddressTextBox
        '
        Me.AddressTextBox.Location = New System.Drawing.Point(6, 60)
        Me.AddressTextBox.MaxLength = 50
        Me.AddressTextBox.Name = "AddressTextBox"
        Me.AddressTextBox.Size = New System.Drawing.Size(359, 20)
        Me.AddressTextBox.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Business Address:"
        '
        'BusinessStateComboBox
        '
        Me.BusinessStateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BusinessStateComboBox.FormattingEnabled = True
        Me.BusinessStateComboBox.Location = New System.Drawing.Point(129, 98)
        Me.BusinessStateComboBox.Name = "BusinessStateComboBox"
        Me.BusinessStateComboBox.Size = New System.Drawing.Size(113, 21)
        Me.BusinessStateComboBox.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(127, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "State:"
        '
        'BusinessCityTextBox
        '
        Me.BusinessCityTextBox.Location = New System.Drawing.Point(6, 99)
        Me.BusinessCityTextBox.MaxLength = 50
        Me.BusinessCityTextBox.Name = "BusinessCityTextBox"
        Me.BusinessCityTextBox.Size = New System.Drawing.Size(115, 20)
        Me.BusinessCityTextBox.TabIndex = 4
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(3, 84)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(27, 13)
        Me.Label49.TabIndex = 72
        Me.Label49.Text = "City:"
        '
        'BusinessZipTextBox
        '
        Me.BusinessZipTextBox.Location = New System.Drawing.Point(250, 99)
        Me.BusinessZipTextBox.MaxLength = 50
        Me.BusinessZipTextBox.Name = "BusinessZipTextBox"
        Me.BusinessZipTextBox.Size = New System.Drawing.Size(115, 20)
        Me.BusinessZipTextBox.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(248, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "Zip:"
        '
        'PhoneTextBox
        '
        Me.PhoneTextBox.Location = New System.Drawing.Point(6, 139)
        Me.PhoneTextBox.Mask = "(000) 000-0000"
        Me.PhoneTextBox.Name = "PhoneTextBox"
        Me.PhoneTextBox.Size = New System.Drawing.Size(85, 20)
        Me.PhoneTextBox.TabIndex = 6
        Me.PhoneTextBox.Tag = "lock"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "Phone:"
        '
        'FaxTextBox
        '
        Me.FaxTextBox.Location = New System.Drawing.Point(93, 139)
        Me.FaxTextBox.Mask = "(000) 000-0000"
        Me.FaxTextBox.Name = "FaxTextBox"
        Me.FaxTextBox.Size = New System.Drawing.Size(85, 20)
        Me.FaxTextBox.TabIndex = 7
        Me.FaxTextBox.Tag = "lock"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(90, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "Fax:"
        '
        'MailingZipTextBox
        '
        Me.MailingZipTextBox.Location = New System.Drawing.Point(250, 219)
        Me.MailingZipTextBox.MaxLength = 50
        Me.MailingZipTextBox.Name = "MailingZipTextBox"
        Me.MailingZipTextBox.Size = New System.Drawing.Size(115, 20)
        Me.MailingZipTextBox.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(248, 204)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 13)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Zip:"
        '
        'MailingCityTextBox
        '
        Me.MailingCityTextBox.Location = New System.Drawing.Point(6, 219)
        Me.MailingCityTextBox.MaxLength = 50
        Me.MailingCityTextBox.Name = "MailingCityTextBox"
        Me.MailingCityTextBox.Size = New System.Drawing.Size(115, 20)
        Me.MailingCityTextBox.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 204)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 84
        Me.Label9.Text = "City:"
        '
        'MailingStateComboBox
        '
        Me.MailingStateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MailingStateComboBox.FormattingEnabled = True
        Me.MailingStateComboBox.Location = New System.Drawing.Point(129, 218)
        Me.MailingStateComboBox.Name = "MailingStateComboBox"
        Me.MailingStateComboBox.Size = New System.Drawing.Size(113, 21)
        Me.MailingStateComboBox.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(126, 204)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 13)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "State:"
        '
        'MailingAddressTextBox
        '
        Me.MailingAddressTextBox.Location = New System.Drawing.Point(6, 180)
        Me.MailingAddressTextBox.MaxLength = 50
        Me.MailingAddressTextBox.Name = "MailingAddressTextBox"
        Me.MailingAddressTextBox.Size = New System.Drawing.Size(359, 20)
        Me.MailingAddressTextBox.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 163)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 80
        Me.Label11.Text = "Mailing Address:"
        '
        'ExpirationDatePicker
        '
        Me.ExpirationDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ExpirationDatePicker.Date = Nothing
        Me.ExpirationDatePicker.DefaultDate = Nothing
        Me.ExpirationDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpirationDatePicker.Location = New System.Drawing.Point(181, 139)
        Me.ExpirationDatePicker.Name = "ExpirationDatePicker"
        Me.ExpirationDatePicker.Size = New System.Drawing.Size(90, 20)
        Me.ExpirationDatePicker.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(179, 123)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 13)
        Me.Label12.TabIndex = 88
        Me.Label12.Text = "Expiration Date:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(271, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 13)
        Me.Label13.TabIndex = 90
        Me.Label13.Text = "Dissolution Date:"
        '
        'DissolutionDatePicker
        '
        Me.DissolutionDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DissolutionDatePicker.Date = Nothing
        Me.DissolutionDatePicker.DefaultDate = Nothing
        Me.DissolutionDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DissolutionDatePicker.Location = New System.Drawing.Point(274, 139)
        Me.DissolutionDatePicker.Name = "DissolutionDatePicker"
        Me.DissolutionDatePicker.Size = New System.Drawing.Size(90, 20)
        Me.DissolutionDatePicker.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PreviousPictureBox)
        Me.GroupBox1.Controls.Add(Me.NextPictureBox)
        Me.GroupBox1.Controls.Add(Me.BusinessCardUserControl1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 242)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(373, 145)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Owners"
        '
        'PreviousPictureBox
        '
        Me.PreviousPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PreviousPictureBox.Enabled = False
        Me.PreviousPictureBox.Image = My.Resources.Resources.LeftBorderDisabledArrow
        Me.PreviousPictureBox.Location = New System.Drawing.Point(5, 34)
        Me.PreviousPictureBox.Name = "PreviousPictureBox"
        Me.PreviousPictureBox.Size = New System.Drawing.Size(18, 105)
        Me.PreviousPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PreviousPictureBox.TabIndex = 94
        Me.PreviousPictureBox.TabStop = False
        '
        'NextPictureBox
        '
        Me.NextPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextPictureBox.Enabled = False
        Me.NextPictureBox.Image = My.Resources.Resources.RightBorderDisabledArrow
        Me.NextPictureBox.InitialImage = My.Resources.Resources.RightBorderDisabledArrow
        Me.NextPictureBox.Location = New System.Drawing.Point(349, 34)
        Me.NextPictureBox.Name = "NextPictureBox"
        Me.NextPictureBox.Size = New System.Drawing.Size(18, 105)
        Me.NextPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.NextPictureBox.TabIndex = 93
        Me.NextPictureBox.TabStop = False
        '
        'BusinessCardUserControl1
        '
        Me.BusinessCardUserControl1.CurrentOwner = Nothing
        Me.BusinessCardUserControl1.Location = New System.Drawing.Point(30, 16)
        Me.BusinessCardUserControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.BusinessCardUserControl1.Name = "BusinessCardUserControl1"
        Me.BusinessCardUserControl1.OwnerID = 0
        Me.BusinessCardUserControl1.Size = New System.Drawing.Size(312, 126)
        Me.BusinessCardUserControl1.TabIndex = 0
        '
        'OwnerCountLabel
        '
        Me.OwnerCountLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OwnerCountLabel.Location = New System.Drawing.Point(11, 21)
        Me.OwnerCountLabel.Name = "OwnerCountLabel"
        Me.OwnerCountLabel.Size = New System.Drawing.Size(105, 18)
        Me.OwnerCountLabel.TabIndex = 16
        Me.OwnerCountLabel.Text = "Owner 1 of 1"
        Me.OwnerCountLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AddButton)
        Me.GroupBox2.Controls.Add(Me.DeleteButton)
        Me.GroupBox2.Controls.Add(Me.OwnerCountLabel)
        Me.GroupBox2.Location = New System.Drawing.Point(206, 372)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(168, 41)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AddButton.BackColor = System.Drawing.Color.Transparent
        Me.AddButton.FlatAppearance.BorderSize = 0
        Me.AddButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AddButton.Image = My.Resources.Resources.AddPlus
        Me.AddButton.Location = New System.Drawing.Point(122, 16)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(21, 19)
        Me.AddButton.TabIndex = 0
        Me.AddButton.UseVisualStyleBackColor = False
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.BackColor = System.Drawing.Color.Transparent
        Me.DeleteButton.FlatAppearance.BorderSize = 0
        Me.DeleteButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeleteButton.Image = CType(resources.GetObject("DeleteButton.Image"), System.Drawing.Image)
        Me.DeleteButton.Location = New System.Drawing.Point(142, 17)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(21, 19)
        Me.DeleteButton.TabIndex = 17
        Me.DeleteButton.TabStop = False
        Me.DeleteButton.UseVisualStyleBackColor = False
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NotesTextBox.Location = New System.Drawing.Point(6, 417)
        Me.NotesTextBox.MaxLength = 4096
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "NotesTextBox"
        Me.NotesTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NotesTextBox.Size = New System.Drawing.Size(357, 40)
        Me.NotesTextBox.TabIndex = 17
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 401)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 13)
        Me.Label22.TabIndex = 99
        Me.Label22.Text = "Notes:"
        '
        'BusinessTypeTextBox
        '
        Me.BusinessTypeTextBox.Location = New System.Drawing.Point(192, 20)
        Me.BusinessTypeTextBox.MaxLength = 50
        Me.BusinessTypeTextBox.Name = "BusinessTypeTextBox"
        Me.BusinessTypeTextBox.Size = New System.Drawing.Size(173, 20)
        Me.BusinessTypeTextBox.TabIndex = 1
        '
        'BusinessRegistrationTabControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BusinessTypeTextBox)
        Me.Controls.Add(Me.NotesTextBox)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.BusinessNameTextBox)
        Me.Controls.Add(Me.AddressTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.BusinessZipTextBox)
        Me.Controls.Add(Me.BusinessCityTextBox)
        Me.Controls.Add(Me.BusinessStateComboBox)
        Me.Controls.Add(Me.FaxTextBox)
        Me.Controls.Add(Me.PhoneTextBox)
        Me.Controls.Add(Me.MailingAddressTextBox)
        Me.Controls.Add(Me.MailingZipTextBox)
        Me.Controls.Add(Me.MailingCityTextBox)
        Me.Controls.Add(Me.MailingStateComboBox)
        Me.Controls.Add(Me.ExpirationDatePicker)
        Me.Controls.Add(Me.DissolutionDatePicker)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "BusinessRegistrationTabControl"
        Me.Size = New System.Drawing.Size(376, 465)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PreviousPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NextPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As Label
    Friend WithEvents BusinessNameTextBox As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents AddressTextBox As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BusinessStateComboBox As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents BusinessCityTextBox As TextBox
    Friend WithEvents Label49 As Label
    Friend WithEvents BusinessZipTextBox As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents PhoneTextBox As MaskedTextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents FaxTextBox As MaskedTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents MailingZipTextBox As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents MailingCityTextBox As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents MailingStateComboBox As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents MailingAddressTextBox As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ExpirationDatePicker As CustomDatePicker
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents DissolutionDatePicker As CustomDatePicker
    Friend WithEvents BusinessCardUserControl1 As BusinessCardUserControl
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents PreviousPictureBox As PictureBox
    Friend WithEvents NextPictureBox As PictureBox
    Friend WithEvents OwnerCountLabel As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents NotesTextBox As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents BusinessTypeTextBox As TextBox
    Friend WithEvents DeleteButton As Button
    Friend WithEvents AddButton As Button
End Class
End Namespace
