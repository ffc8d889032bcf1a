' Shows an office's contact details in a dashboard widget and lets the user edit office hours, a
' motto and a logo in a separate configuration panel. On load, _SetValues(False) reads stored
' options into the labels and edit boxes through the write-only properties. Save calls
' _SetValues(True), which writes the edited values back to AppOptions and copies a newly chosen
' logo into the resource folder's Images\Logo subfolder. ShowConfiguration and ShowUserView switch
' between the two panels and swap the hosting document's height, keeping DisplayViewHeight so the
' view height can be restored.
Imports System.IO
Imports DevExpress.XtraEditors
Imports BrateNo.Controls.Core
Imports BrateNo.Common.Enums

Namespace BrateNo.Controls.Widgets
Public Class ContactInformationWidget : Inherits AWidget

    ''' <summary>
    ''' Option keys under which the hours, motto and logo file name are stored in AppOptions.
    ''' </summary>
    Private Shared ReadOnly officeHoursKey As String = "widget_contactinfo_officehours"
    Private Shared ReadOnly mottoKey As String = "widget_contactinfo_motto"
    Private Shared ReadOnly logoPathKey As String = "widget_contactinfo_logo"

    ''' <summary>
    ''' Fixed width given to the widget while the configuration panel is shown.
    ''' </summary>
    Private Const DEFAULT_WIDTH As Integer = 459

    Private _officeHours As String
    Private _motto As String
    ''' <summary>
    ''' Keeps the backing field, the edit box and the display label in step, so one assignment
    ''' updates both panels.
    ''' </summary>
    Private WriteOnly Property OfficeHours() As String
        Set(ByVal value As String)
            _officeHours = value
            OfficeHoursTextBox.Text = value
            OfficeHoursLabel.Text = value
        End Set
    End Property
    Private WriteOnly Property Motto() As String
        Set(ByVal value As String)
            _motto = value
            MottoTextBox.Text = value
            OfficeMottoLabel.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The previous image is disposed before being replaced. Setting LogoTextBox.Text raises
    ''' TextChanged, which sets _updateLogo, so callers must clear that flag afterwards, as
    ''' _SetValues does.
    ''' </summary>
    Private WriteOnly Property LogoPath() As String
        Set(ByVal value As String)
            If LogoPictureBox.Image IsNot Nothing Then
                LogoPictureBox.Image.Dispose()
            End If
            LogoTextBox.Text = value
            LogoPictureBox.Image = _GetLogo()
            _ImageChanged()
        End Set
    End Property

    Private _updateLogo As Boolean = False
    Private _resourcePath As String = String.Empty

    ''' <summary>
    ''' Read from AppOptions once and cached; while the cached value is empty, each access queries
    ''' the option again.
    ''' </summary>
    Private ReadOnly Property ResourcePath() As String
        Get
            If String.IsNullOrEmpty(_resourcePath) Then
                _resourcePath = AppOptions.GetOption("resource_path")
            End If
            Return _resourcePath
        End Get
    End Property

    Public Sub New(ByVal loadData As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Heights used by ShowConfiguration and ShowUserView to resize the hosting document.
        ConfigureViewHeight = 250
        DisplayViewHeight = 275
        Caption = "Contact Information"
        ControlType = WidgetControls.ContactInformation
        Size = New Size(Size.Width, DisplayViewHeight)
        ConfigureSecurityKey = "dash_config_contactInfo"
    End Sub

#Region "Widget Controls"

    Public Overrides Sub ShowConfiguration()
        ' Stores the document's current height in DisplayViewHeight before shrinking it, so
        ' ShowUserView can restore the size the user had, and turns off resizing while editing.
        Size = New Size(DEFAULT_WIDTH, ConfigureViewHeight)
        If WidgetDocument IsNot Nothing Then
            DisplayViewHeight = WidgetDocument.Height
            WidgetDocument.Height = ConfigureViewHeight
            WidgetDocument.Properties.AllowResize = DevExpress.Utils.DefaultBoolean.[False]
        End If
        PanelConfiguration.Visible = True
        PanelView.Visible = False
        ConfigureLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        ViewLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
    End Sub

    Public Overrides Sub ShowUserView()
        If WidgetDocument IsNot Nothing Then
            WidgetDocument.Height = DisplayViewHeight
            ' Restores the saved view height and hands resize control back to the base class.
            SetAllowResizeDocument()
        End If
        PanelView.Visible = True
        PanelConfiguration.Visible = False
        ConfigureLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        ViewLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
    End Sub

    Private Sub CancelSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelSimpleButton.Click
        ShowUserView()
    End Sub

    Private Sub SaveSimpleButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveSimpleButton.Click
        ' Persists first, then switches panels, so the view shows the values just saved.
        _SetValues(True)
        ShowUserView()
    End Sub

#End Region

    Private Sub ContactInformation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _SetValues(False)
    End Sub

    Private Sub LinkLabelWebsite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelWebsite.LinkClicked

        Dim sTarget As String
        sTarget = LinkLabelWebsite.Text

        If Not sTarget.StartsWith("http") Then
            sTarget = String.Format("http://{0}", sTarget)
        End If

        System.Diagnostics.Process.Start(sTarget)
    End Sub

    Private Sub LogoTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoTextBox.TextChanged
        _updateLogo = True & LogoTextBox.Text.Trim() <> ""
    End Sub

    Private Sub SelectImageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectImageButton.Click
        Using dialog As New OpenFileDialog()
            dialog.Filter = "Images (*.bmp, *.jpg, *.png)|*.bmp;*.jpg;*.png"
            dialog.Title = "Select Logo Image"
            dialog.Multiselect = False
            If dialog.ShowDialog = DialogResult.OK Then
                If dialog.CheckFileExists Then
                    LogoTextBox.Text = dialog.FileName
                Else
                    MessageBox.Show("Please select a valid file.", "Invalid File", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End Using
    End Sub

    Private Sub ContactInformationWidget_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        Dim labelStyle As FontStyle = FontStyle.Bold
        Dim fontSize As Single = 10

        ' Below 500 pixels of client width the labels switch from bold 10 pt to italic 8.25 pt to
        ' fit more text.
        If ClientSize.Width < 500 Then
            labelStyle = FontStyle.Italic
            fontSize = 8.25
        End If

        CountyNameLabel.Font = New Font("Tahoma", fontSize, labelStyle)
        OfficeNameLabel.Font = New Font("Tahoma", fontSize, labelStyle)
        ClerkNameLabel.Font = New Font("Tahoma", fontSize, labelStyle)

        OfficeAddressLabel.Font = New Font("Tahoma", fontSize, labelStyle)
        OfficeCityStateZipLabel.Font = New Font("Tahoma", fontSize, labelStyle)
        OfficePhoneLabel.Font = New Font("Tahoma", fontSize, labelStyle)
        OfficeEmailLabel.Font = New Font("Tahoma", fontSize, labelStyle)
        LabelOfficeWebsite.Font = New Font("Tahoma", fontSize, labelStyle)
        LinkLabelWebsite.Font = New Font("Tahoma", fontSize)

        OfficeHoursLabel.Font = New Font("Tahoma", fontSize, labelStyle)
        ' The motto is always italic; at full width it is bold italic.
        OfficeMottoLabel.Font = New Font("Arial", fontSize, labelStyle Or FontStyle.Italic)
    End Sub

    Private Sub OfficeMottoLabel_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfficeMottoLabel.ClientSizeChanged

    End Sub

    ''' <summary>
    ''' Sets the logo box height from the image's aspect ratio. No image, or one more than twice as
    ''' wide as tall, gives 32 (for example 200x80). A moderately wide image scales between 32 and
    ''' 64: for 100x80, 64 - (64*80)/100/2 = 38.4, rounded to 38. Square or taller images get 64.
    ''' </summary>
    Private Sub _ImageChanged()
        Const DEFAULT_HEIGHT As Integer = 64
        With LogoPictureBox
            If .Image IsNot Nothing Then
                Dim imageSize As Size = .Image.Size
                If imageSize.Width > imageSize.Height Then
                    If imageSize.Width > imageSize.Height * 2 Then
                        .Height = 32
                    Else
                        .Height = CInt(DEFAULT_HEIGHT - (DEFAULT_HEIGHT * imageSize.Height) / imageSize.Width / 2)
                    End If
                Else
                    .Height = DEFAULT_HEIGHT
                End If
            Else
                .Height = 32
            End If
        End With
    End Sub

    Private Sub _SetValues(ByVal hasChanged As Boolean)
        If hasChanged Then
            _officeHours = OfficeHoursTextBox.Text
            _motto = MottoTextBox.Text
            OfficeHoursLabel.Text = _officeHours
            OfficeMottoLabel.Text = _motto
            ' The logo is only copied and saved when the path box was edited since the last
            ' _SetValues call.
            If _updateLogo Then
                _SaveLogo()
            End If
            ' Hours and motto are saved even if _SaveLogo returned early because the chosen file
            ' did not exist.
            AppOptions.SetOption(officeHoursKey, _officeHours, Nothing, Nothing)
            AppOptions.SetOption(mottoKey, _motto, Nothing, Nothing)
        Else
            OfficeHours = AppOptions.GetOption(officeHoursKey)
            Motto = AppOptions.GetOption(mottoKey)
            LogoPath = AppOptions.GetOption(logoPathKey)
        End If

        CountyNameLabel.Text = AppOptions.GetOption("county_name")
        OfficeNameLabel.Text = AppOptions.GetOption("office_name")
        ClerkNameLabel.Text = AppOptions.GetOption("clerk_name")
        OfficeAddressLabel.Text = AppOptions.GetOption("office_add1")
        ' The second address line is appended after a semicolon only when it has visible text.
        Dim adress2 As String = AppOptions.GetOption("office_add2")
        If Not String.IsNullOrWhiteSpace(adress2) Then
            OfficeAddressLabel.Text = String.Format("{0}; {1}", OfficeAddressLabel.Text, adress2)
        End If
        ' Builds "city, state zip" from three separate options.
        OfficeCityStateZipLabel.Text = AppOptions.GetOption("office_city") & ", " & AppOptions.GetOption("office_state") & " " & AppOptions.GetOption("office_zip")
        OfficePhoneLabel.Text = "Phone: " & AppOptions.GetOption("office_phone")
        OfficeEmailLabel.Text = "Email: " & AppOptions.GetOption("office_email")
        LinkLabelWebsite.Text = AppOptions.GetOption("office_website")

        ' Cleared last because assigning LogoPath above fires TextChanged and would otherwise
        ' leave the flag set for the next save.
        _updateLogo = False
    End Sub

    Private Sub _SaveLogo()
        ' An empty path clears the stored logo and the displayed image; a path to a missing file
        ' shows an error and leaves the stored logo unchanged.
        If LogoTextBox.Text = "" Then
            AppOptions.SetOption(logoPathKey, "", Nothing, Nothing)
            LogoPath = ""
            Return
        ElseIf Not File.Exists(LogoTextBox.Text) Then
            MessageBox.Show("Please select a valid file.", "Invalid File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        Dim source As String = LogoTextBox.Text
        ' The image is loaded and saved again rather than copied, under its original file name, so
        ' a second logo with the same name replaces the first.
        Dim logoImage As System.Drawing.Image = System.Drawing.Image.FromFile(source)
        Dim logoFolder As String = ResourcePath & "\Images\Logo"
        If Not Directory.Exists(logoFolder) Then
            Directory.CreateDirectory(logoFolder)
        End If
        Dim fileName As String = Path.GetFileName(source)
        logoFolder &= "\" & fileName
        If logoImage IsNot Nothing Then
            logoImage.Save(logoFolder)
            ' Only the file name is stored; _GetLogo rebuilds the full path from ResourcePath.
            AppOptions.SetOption(logoPathKey, fileName, Nothing, Nothing)
            LogoPath = fileName
        End If
    End Sub

    Private Function _GetLogo() As System.Drawing.Image
        ' When no file exists at the rebuilt path, the function returns Nothing and _ImageChanged
        ' uses the 32-pixel height.
        Dim logoFile As String = ResourcePath & "\Images\Logo\" & AppOptions.GetOption(logoPathKey)
        If File.Exists(logoFile) Then
            Return System.Drawing.Image.FromFile(logoFile)
        Else
            Return Nothing
        End If
    End Function

End Class
End Namespace
