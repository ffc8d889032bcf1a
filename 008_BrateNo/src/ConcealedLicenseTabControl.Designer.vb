Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConcealedLicenseTabControl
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
        Me.LastNameTextBox = New System.Windows.Forms.TextBox()
        Me.MiddleNameTextBox = New System.Windows.Forms.TextBox()
        Me.FirstNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.SSNTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.BirthDatePicker = New BrateNo.CustomDatePicker()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.SuffixTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PreviousNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DaytimePhoneTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusComboBox = New System.Windows.Forms.ComboBox()
        Me.DriversLicenseTextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PermitTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.IssueDatePicker = New BrateNo.CustomDatePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ApplicationDatePicker = New BrateNo.CustomDatePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GunBoardDatePicker = New BrateNo.CustomDatePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DeniedDatePicker = New BrateNo.CustomDatePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SuspendedDatePicker = New BrateNo.CustomDatePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ExpirationDatePicker = New BrateNo.CustomDatePicker()
        Me.RenewalCheckBox = New System.Windows.Forms.CheckBox()
        Me.DuplicateCheckBox = New System.Windows.Forms.CheckBox()
        Me.PistolFreeZoneCheckBox = New System.Windows.Forms.CheckBox()
        Me.ResidentAddressTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ResidentCityTextBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ResidentZipTextBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.HeightTextBox = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.WeightTextBox = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.RaceTextBox = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.EyeColorTextBox = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.HairColorTextBox = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NotesTextBox = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GenderComboBox = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'LastNameTextBox
        '
        Me.LastNameTextBox.Location = New System.Drawing.Point(248, 20)
        Me.LastNameTextBox.MaxLength = 50
        Me.LastNameTextBox.Name = "LastNameTextBox"
        Me.LastNameTextBox.Size = New System.Drawing.Size(117, 20)
        Me.LastNameTextBox.TabIndex = 3
        '
        'MiddleNameTextBox
        '
        Me.MiddleNameTextBox.Location = New System.Drawing.Point(127, 20)
        Me.MiddleNameTextBox.MaxLength = 50
        Me.MiddleNameTextBox.Name = "MiddleNameTextBox"
        Me.MiddleNameTextBox.Size = New System.Drawing.Size(115, 20)
        Me.MiddleNameTextBox.TabIndex = 2
        '
        'FirstNameTextBox
        '
        Me.FirstNameTextBox.Location = New System.Drawing.Point(6, 20)
        Me.FirstNameTextBox.MaxLength = 50
        Me.FirstNameTextBox.Name = "FirstNameTextBox"
        Me.FirstNameTextBox.Size = New System.Drawing.Size(115, 20)
        Me.FirstNameTextBox.TabIndex = 1
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(245, 4)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(61, 13)
        Me.Label44.TabIndex = 51
        Me.Label44.Text = "Last Name:"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(124, 4)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(72, 13)
        Me.Label48.TabIndex = 50
        Me.Label48.Text = "Middle Name:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(3, 4)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(60, 13)
        Me.Label49.TabIndex = 49
        Me.Label49.Text = "First Name:"
        '
        'SSNTextBox
        '
        Me.SSNTextBox.Location = New System.Drawing.Point(127, 102)
        Me.SSNTextBox.Mask = "000-00-0000"
        Me.SSNTextBox.Name = "SSNTextBox"
        Me.SSNTextBox.Size = New System.Drawing.Size(115, 20)
        Me.SSNTextBox.TabIndex = 8
        Me.SSNTextBox.Tag = "lock"
        '
        'BirthDatePicker
        '
        Me.BirthDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BirthDatePicker.Date = Nothing
        Me.BirthDatePicker.DefaultDate = Nothing
        Me.BirthDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BirthDatePicker.Location = New System.Drawing.Point(80, 61)
        Me.BirthDatePicker.Name = "BirthDatePicker"
        Me.BirthDatePicker.Size = New System.Drawing.Size(90, 20)
        Me.BirthDatePicker.TabIndex = 5
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(124, 86)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(32, 13)
        Me.Label46.TabIndex = 47
        Me.Label46.Text = "SSN:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(78, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 52
        Me.Label20.Text = "Birth Date:"
        '
        'SuffixTextBox
        '
        Me.SuffixTextBox.Location = New System.Drawing.Point(6, 61)
        Me.SuffixTextBox.MaxLength = 50
        Me.SuffixTextBox.Name = "SuffixTextBox"
        Me.SuffixTextBox.Size = New System.Drawing.Size(68, 20)
        Me.SuffixTextBox.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Suffix:"
        '
        'PreviousNameTextBox
        '
        Me.PreviousNameTextBox.Location = New System.Drawing.Point(176, 61)
        Me.PreviousNameTextBox.MaxLength = 75
        Me.PreviousNameTextBox.Name = "PreviousNameTextBox"
        Me.PreviousNameTextBox.Size = New System.Drawing.Size(189, 20)
        Me.PreviousNameTextBox.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(173, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Previous Name:"
        '
        'DaytimePhoneTextBox
        '
        Me.DaytimePhoneTextBox.Location = New System.Drawing.Point(6, 102)
        Me.DaytimePhoneTextBox.Mask = "(000) 000-0000"
        Me.DaytimePhoneTextBox.Name = "DaytimePhoneTextBox"
        Me.DaytimePhoneTextBox.Size = New System.Drawing.Size(113, 20)
        Me.DaytimePhoneTextBox.TabIndex = 7
        Me.DaytimePhoneTextBox.Tag = "lock"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 58
        Me.Label3.Text = "Daytime Phone:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(186, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Status:"
        '
        'StatusComboBox
        '
        Me.StatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusComboBox.FormattingEnabled = True
        Me.StatusComboBox.Location = New System.Drawing.Point(189, 226)
        Me.StatusComboBox.Name = "StatusComboBox"
        Me.StatusComboBox.Size = New System.Drawing.Size(85, 21)
        Me.StatusComboBox.TabIndex = 19
        '
        'DriversLicenseTextBox
        '
        Me.DriversLicenseTextBox.Location = New System.Drawing.Point(248, 102)
        Me.DriversLicenseTextBox.MaxLength = 50
        Me.DriversLicenseTextBox.Name = "DriversLicenseTextBox"
        Me.DriversLicenseTextBox.Size = New System.Drawing.Size(117, 20)
        Me.DriversLicenseTextBox.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(246, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Drivers License #:"
        '
        'PermitTextBox
        '
        Me.PermitTextBox.Location = New System.Drawing.Point(285, 311)
        Me.PermitTextBox.MaxLength = 50
        Me.PermitTextBox.Name = "PermitTextBox"
        Me.PermitTextBox.Size = New System.Drawing.Size(80, 20)
        Me.PermitTextBox.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(282, 295)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Permit #:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 254)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "Issue Date:"
        '
        'IssueDatePicker
        '
        Me.IssueDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.IssueDatePicker.Date = Nothing
        Me.IssueDatePicker.DefaultDate = Nothing
        Me.IssueDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IssueDatePicker.Location = New System.Drawing.Point(6, 270)
        Me.IssueDatePicker.Name = "IssueDatePicker"
        Me.IssueDatePicker.Size = New System.Drawing.Size(91, 20)
        Me.IssueDatePicker.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(95, 254)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 13)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Application Date:"
        '
        'ApplicationDatePicker
        '
        Me.ApplicationDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ApplicationDatePicker.Date = Nothing
        Me.ApplicationDatePicker.DefaultDate = Nothing
        Me.ApplicationDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplicationDatePicker.Location = New System.Drawing.Point(99, 270)
        Me.ApplicationDatePicker.Name = "ApplicationDatePicker"
        Me.ApplicationDatePicker.Size = New System.Drawing.Size(90, 20)
        Me.ApplicationDatePicker.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(188, 254)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 70
        Me.Label9.Text = "Gun Board Date:"
        '
        'GunBoardDatePicker
        '
        Me.GunBoardDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GunBoardDatePicker.Date = Nothing
        Me.GunBoardDatePicker.DefaultDate = Nothing
        Me.GunBoardDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GunBoardDatePicker.Location = New System.Drawing.Point(192, 270)
        Me.GunBoardDatePicker.Name = "GunBoardDatePicker"
        Me.GunBoardDatePicker.Size = New System.Drawing.Size(90, 20)
        Me.GunBoardDatePicker.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(189, 295)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 13)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "Denied Date:"
        '
        'DeniedDatePicker
        '
        Me.DeniedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DeniedDatePicker.Date = Nothing
        Me.DeniedDatePicker.DefaultDate = Nothing
        Me.DeniedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeniedDatePicker.Location = New System.Drawing.Point(192, 311)
        Me.DeniedDatePicker.Name = "DeniedDatePicker"
        Me.DeniedDatePicker.Size = New System.Drawing.Size(90, 20)
        Me.DeniedDatePicker.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(95, 295)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 74
        Me.Label11.Text = "Suspended Date:"
        '
        'SuspendedDatePicker
        '
        Me.SuspendedDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.SuspendedDatePicker.Date = Nothing
        Me.SuspendedDatePicker.DefaultDate = Nothing
        Me.SuspendedDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuspendedDatePicker.Location = New System.Drawing.Point(99, 311)
        Me.SuspendedDatePicker.Name = "SuspendedDatePicker"
        Me.SuspendedDatePicker.Size = New System.Drawing.Size(90, 20)
        Me.SuspendedDatePicker.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(2, 295)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 13)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "Expiration Date:"
        '
        'ExpirationDatePicker
        '
        Me.ExpirationDatePicker.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ExpirationDatePicker.Date = Nothing
        Me.ExpirationDatePicker.DefaultDate = Nothing
        Me.ExpirationDatePicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpirationDatePicker.Location = New System.Drawing.Point(6, 311)
        Me.ExpirationDatePicker.Name = "ExpirationDatePicker"
        Me.ExpirationDatePicker.Size = New System.Drawing.Size(90, 20)
        Me.ExpirationDatePicker.TabIndex = 25
        '
        'RenewalCheckBox
        '
        Me.RenewalCheckBox.AutoSize = True
        Me.RenewalCheckBox.Location = New System.Drawing.Point(294, 240)
        Me.RenewalCheckBox.Name = "RenewalCheckBox"
        Me.RenewalCheckBox.Size = New System.Drawing.Size(68, 17)
        Me.RenewalCheckBox.TabIndex = 21
        Me.RenewalCheckBox.Text = "Renewal"
        Me.RenewalCheckBox.UseVisualStyleBackColor = True
        '
        'DuplicateCheckBox
        '
        Me.DuplicateCheckBox.AutoSize = True
        Me.DuplicateCheckBox.Location = New System.Drawing.Point(294, 217)
        Me.DuplicateCheckBox.Name = "DuplicateCheckBox"
        Me.DuplicateCheckBox.Size = New System.Drawing.Size(71, 17)
        Me.DuplicateCheckBox.TabIndex = 20
        Me.DuplicateCheckBox.Text = "Duplicate"
        Me.DuplicateCheckBox.UseVisualStyleBackColor = True
        '
        'PistolFreeZoneCheckBox
        '
        Me.PistolFreeZoneCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PistolFreeZoneCheckBox.AutoSize = True
        Me.PistolFreeZoneCheckBox.Location = New System.Drawing.Point(259, 436)
        Me.PistolFreeZoneCheckBox.Name = "PistolFreeZoneCheckBox"
        Me.PistolFreeZoneCheckBox.Size = New System.Drawing.Size(103, 17)
        Me.PistolFreeZoneCheckBox.TabIndex = 30
        Me.PistolFreeZoneCheckBox.Text = "Pistol-Free Zone"
        Me.PistolFreeZoneCheckBox.UseVisualStyleBackColor = True
        '
        'ResidentAddressTextBox
        '
        Me.ResidentAddressTextBox.Location = New System.Drawing.Point(6, 145)
        Me.ResidentAddressTextBox.MaxLength = 200
        Me.ResidentAddressTextBox.Name = "ResidentAddressTextBox"
        Me.ResidentAddressTextBox.Size = New System.Drawing.Size(177, 20)
        Me.ResidentAddressTextBox.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 129)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 13)
        Me.Label13.TabIndex = 81
        Me.Label13.Text = "Resident Address:"
        '
        'ResidentCityTextBox
        '
        Me.ResidentCityTextBox.Location = New System.Drawing.Point(189, 145)
        Me.ResidentCityTextBox.MaxLength = 75
        Me.ResidentCityTextBox.Name = "ResidentCityTextBox"
        Me.ResidentCityTextBox.Size = New System.Drawing.Size(85, 20)
        Me.ResidentCityTextBox.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(186, 129)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 83
        Me.Label14.Text = "Resident City:"
        '
        'ResidentZipTextBox
        '
        Me.ResidentZipTextBox.Location = New System.Drawing.Point(280, 145)
        Me.ResidentZipTextBox.MaxLength = 11
        Me.ResidentZipTextBox.Name = "ResidentZipTextBox"
        Me.ResidentZipTextBox.Size = New System.Drawing.Size(85, 20)
        Me.ResidentZipTextBox.TabIndex = 12
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(277, 129)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 85
        Me.Label15.Text = "Resident Zip:"
        '
        'HeightTextBox
        '
        Me.HeightTextBox.Location = New System.Drawing.Point(189, 186)
        Me.HeightTextBox.MaxLength = 5
        Me.HeightTextBox.Name = "HeightTextBox"
        Me.HeightTextBox.Size = New System.Drawing.Size(85, 20)
        Me.HeightTextBox.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(186, 170)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "Height:"
        '
        'WeightTextBox
        '
        Me.WeightTextBox.Location = New System.Drawing.Point(280, 186)
        Me.WeightTextBox.MaxLength = 5
        Me.WeightTextBox.Name = "WeightTextBox"
        Me.WeightTextBox.Size = New System.Drawing.Size(85, 20)
        Me.WeightTextBox.TabIndex = 16
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(277, 170)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 13)
        Me.Label17.TabIndex = 89
        Me.Label17.Text = "Weight:"
        '
        'RaceTextBox
        '
        Me.RaceTextBox.Location = New System.Drawing.Point(6, 185)
        Me.RaceTextBox.MaxLength = 20
        Me.RaceTextBox.Name = "RaceTextBox"
        Me.RaceTextBox.Size = New System.Drawing.Size(89, 20)
        Me.RaceTextBox.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 170)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Race:"
        '
        'EyeColorTextBox
        '
        Me.EyeColorTextBox.Location = New System.Drawing.Point(102, 227)
        Me.EyeColorTextBox.MaxLength = 10
        Me.EyeColorTextBox.Name = "EyeColorTextBox"
        Me.EyeColorTextBox.Size = New System.Drawing.Size(82, 20)
        Me.EyeColorTextBox.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(100, 211)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 93
        Me.Label19.Text = "Eye Color:"
        '
        'HairColorTextBox
        '
        Me.HairColorTextBox.Location = New System.Drawing.Point(6, 227)
        Me.HairColorTextBox.MaxLength = 10
        Me.HairColorTextBox.Name = "HairColorTextBox"
        Me.HairColorTextBox.Size = New System.Drawing.Size(89, 20)
        Me.HairColorTextBox.TabIndex = 17
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 211)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 13)
        Me.Label21.TabIndex = 95
        Me.Label21.Text = "Hair Color:"
        '
        'NotesTextBox
        '
        Me.NotesTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NotesTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NotesTextBox.Location = New System.Drawing.Point(6, 351)
        Me.NotesTextBox.MaxLength = 4096
        Me.NotesTextBox.Multiline = True
        Me.NotesTextBox.Name = "NotesTextBox"
        Me.NotesTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.NotesTextBox.Size = New System.Drawing.Size(359, 79)
        Me.NotesTextBox.TabIndex = 29
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 335)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 13)
        Me.Label22.TabIndex = 97
        Me.Label22.Text = "Notes:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(99, 170)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 13)
        Me.Label23.TabIndex = 98
        Me.Label23.Text = "Gender:"
        '
        'GenderComboBox
        '
        Me.GenderComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GenderComboBox.FormattingEnabled = True
        Me.GenderComboBox.Location = New System.Drawing.Point(102, 184)
        Me.GenderComboBox.Name = "GenderComboBox"
        Me.GenderComboBox.Size = New System.Drawing.Size(81, 21)
        Me.GenderComboBox.TabIndex = 14
        '
        'ConcealedLicenseTabControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GenderComboBox)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.NotesTextBox)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.HairColorTextBox)
        Me.Controls.Add(Me.EyeColorTextBox)
        Me.Controls.Add(Me.RaceTextBox)
        Me.Controls.Add(Me.WeightTextBox)
        Me.Controls.Add(Me.HeightTextBox)
        Me.Controls.Add(Me.ResidentZipTextBox)
        Me.Controls.Add(Me.ResidentCityTextBox)
        Me.Controls.Add(Me.ResidentAddressTextBox)
        Me.Controls.Add(Me.DeniedDatePicker)
        Me.Controls.Add(Me.SuspendedDatePicker)
        Me.Controls.Add(Me.ExpirationDatePicker)
        Me.Controls.Add(Me.GunBoardDatePicker)
        Me.Controls.Add(Me.ApplicationDatePicker)
        Me.Controls.Add(Me.IssueDatePicker)
        Me.Controls.Add(Me.BirthDatePicker)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PistolFreeZoneCheckBox)
        Me.Controls.Add(Me.DuplicateCheckBox)
        Me.Controls.Add(Me.RenewalCheckBox)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PermitTextBox)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DriversLicenseTextBox)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.StatusComboBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DaytimePhoneTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PreviousNameTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SuffixTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.LastNameTextBox)
        Me.Controls.Add(Me.MiddleNameTextBox)
        Me.Controls.Add(Me.FirstNameTextBox)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.SSNTextBox)
        Me.Controls.Add(Me.Label46)
        Me.Name = "ConcealedLicenseTabControl"
        Me.Size = New System.Drawing.Size(376, 465)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LastNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MiddleNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents SSNTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents BirthDatePicker As CustomDatePicker
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SuffixTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PreviousNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DaytimePhoneTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StatusComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DriversLicenseTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PermitTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents IssueDatePicker As CustomDatePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ApplicationDatePicker As CustomDatePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GunBoardDatePicker As CustomDatePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DeniedDatePicker As CustomDatePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents SuspendedDatePicker As CustomDatePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ExpirationDatePicker As CustomDatePicker
    Friend WithEvents RenewalCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DuplicateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PistolFreeZoneCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ResidentAddressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ResidentCityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ResidentZipTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents HeightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents WeightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents RaceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents EyeColorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents HairColorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GenderComboBox As System.Windows.Forms.ComboBox

End Class
End Namespace
