' A dialog that lists the documents already recorded under a business name the user entered. Each
' document gets a link showing its number, followed by a label with its record date and instrument
' name, one row per match. Clicking a link opens that document through DocumentsHelper. The form's
' position is read from per-workstation options when it is built and written back when it closes,
' so later dialogs reopen where the user left the last one. Assigning MyParentForm also stores
' this dialog in the parent's _businessNameMessageBox field, and the OK button clears that link
' both ways before closing.
Imports BrateNo.Classes
Imports BrateNo.Classes.DTO
Imports BrateNo.Forms
Imports Utilities.OptionKeys

Namespace BrateNo.Forms.MiscellaneousDialogs

Public Class BusinessNameMessageBoxDialog
    ''' <summary>
    ''' Left edge of every link; the info label on the same row starts at this origin plus the
    ''' measured link width.
    ''' </summary>
    Private Const LINK_LABEL_STARTING_X_COORDINATE As Integer = 60 - 5
    Private Const EXTRA_INFO_LABEL_MAX_SIZE As Integer = 400
    Private Const Y_COORDINATE_INCREMENT_VALUE As Integer = 17
    Private Const FORM_WIDTH As Integer = 510
    Private Const FORM_HEIGHT As Integer = 195
    Private _myParentForm As BrateNo.frmDocument


    ''' <summary>
    ''' The setter has a side effect: it stores this dialog on the parent form, so the parent can
    ''' reach the open dialog. Only code in this class can read the parent back, because the getter
    ''' is private.
    ''' </summary>
    Property MyParentForm As BrateNo.frmDocument
        Private Get
            Return _myParentForm
        End Get
        Set(ByVal value As BrateNo.frmDocument)
            _myParentForm = value
            If value IsNot Nothing Then
                value._businessNameMessageBox = Me
            End If
        End Set
    End Property

    Property IsShowing As Boolean

    ''' <summary>
    ''' Kept so the shared click handler can map a link's text back to its registration and
    ''' DocumentId.
    ''' </summary>
    Private ReadOnly _registrations As List(Of BusinessRegistrationNameValidationResult)

    Private Sub New()
        InitializeComponent()
    End Sub


    Public Sub New(matchingRegistrations As List(Of BusinessRegistrationNameValidationResult), icon As Icon, nameEntered As String)
        ' Me.New runs InitializeComponent first, so the designer controls exist before the steps
        ' below fill them.
        Me.New()
        _registrations = matchingRegistrations
        _SetFormElements(icon, nameEntered)
        _SetupLinkLabels(matchingRegistrations)

        _CheckSettingsForLocation()
    End Sub


    Private Sub _CheckSettingsForLocation()
        ' These values are strings saved by FormClosing; until both have been saved, the
        ' non-numeric check falls back to centring on the parent.
        Dim xCoord = AppOptions.GetOptionByWorkstation(FormSetupKeys.Instance.BusinessNameValidationMessageBoxXCoordinate)
        Dim yCoord = AppOptions.GetOptionByWorkstation(FormSetupKeys.Instance.BusinessNameValidationMessageBoxYCoordinate)

        ' For example, saved values "300" and "200" place the form at (300,200) at a fixed 510x195
        ' size.
        If IsNumeric(xCoord) AndAlso IsNumeric(yCoord) Then
            WindowState = FormWindowState.Normal
            StartPosition = FormStartPosition.Manual
            BringToFront()
            Location = New Point(CInt(xCoord), CInt(yCoord))
            Size = New Size(FORM_WIDTH, FORM_HEIGHT)
        Else
            StartPosition = FormStartPosition.CenterParent
        End If
    End Sub


    Private Sub _SetFormElements(mainIcon As Icon, nameEntered As String)
        ' The picture box takes the icon's own pixel size, so the icon is not scaled.
        IconPictureBox.Size = New Size(mainIcon.Width, mainIcon.Height)
        IconPictureBox.Image = mainIcon.ToBitmap

        ' The name is upper-cased for display, e.g. "acme" appears as "ACME".
        DetailsLabel.Text = String.Format("The business name ""{0}"" is in use for the following document(s):", nameEntered.ToUpper)

        AcceptButton = OKButton
        OKButton.DialogResult = DialogResult.OK
    End Sub

    Private Sub _SetupLinkLabels(matchingRegistrations As List(Of BusinessRegistrationNameValidationResult))
        ' Rows start at y=60 and move down 17 px each, so the third match sits at y=94.
        Dim yCoordinate As Integer = 60

        For Each registrationResult In matchingRegistrations
            Dim docNumberLink As New Windows.Forms.LinkLabel
            docNumberLink.Text = registrationResult.DocumentNumber
            docNumberLink.AutoSize = True
            docNumberLink.Location = New Point(LINK_LABEL_STARTING_X_COORDINATE, yCoordinate)
            docNumberLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' A registration with no record date shows "Document not found" where the date would
            ' go.
            Dim recordDateString As String = If(registrationResult.RecordDate.HasValue, registrationResult.RecordDate.Value.ToShortDateString, "Document not found")

            Dim xCoordinateOfDocTypeLabel As Integer = LINK_LABEL_STARTING_X_COORDINATE
            'Determines the width of the link just added and makes that the xCoordinate. Docuementtype should start after link.
            Using grafx As Drawing.Graphics = Drawing.Graphics.FromHwnd(IntPtr.Zero)
                Dim size As SizeF = grafx.MeasureString(docNumberLink.Text, docNumberLink.Font)
                ' For example, a measured width of 48.6 gives 55+48.6=103.6, which CInt rounds to
                ' 104.
                xCoordinateOfDocTypeLabel = CInt(xCoordinateOfDocTypeLabel + size.Width)
            End Using

            Dim docInfoLabel As New Windows.Forms.Label
            docInfoLabel.Text = String.Format(" recorded on {0} as {1}", recordDateString, registrationResult.InstrumentName)
            docInfoLabel.AutoSize = True
            docInfoLabel.Location = New Point(xCoordinateOfDocTypeLabel, yCoordinate)
            docInfoLabel.TextAlign = ContentAlignment.TopLeft
            docInfoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' A height of 0 leaves the height unlimited, so longer text wraps once the label
            ' reaches 400 px wide.
            docInfoLabel.MaximumSize = New Size(EXTRA_INFO_LABEL_MAX_SIZE, 0)

            ' All links share one handler, which tells them apart only by their text.
            AddHandler docNumberLink.Click, AddressOf _OpenDocument

            PanelContent.Controls.Add(docNumberLink)
            PanelContent.Controls.Add(docInfoLabel)


            yCoordinate += Y_COORDINATE_INCREMENT_VALUE
        Next
    End Sub


    Private Sub _OpenDocument(sender As Object, e As EventArgs)
        Dim documentLink As LinkLabel = DirectCast(sender, LinkLabel)
        Dim linkText As String = documentLink.Text
        ' The link is matched by DocumentNumber; SingleOrDefault expects each number to appear at
        ' most once in the list.
        Dim regResult As BusinessRegistrationNameValidationResult = _registrations.SingleOrDefault(Function(registration As BusinessRegistrationNameValidationResult) registration.DocumentNumber = linkText)
        Dim idToOpen As Integer = regResult.DocumentId
        DocumentsHelper.OpenDocument(idToOpen, Nothing)

        ' With a single match the dialog closes after opening it; with several it stays open so
        ' the other links remain usable.
        If _registrations.Count = 1 Then
            Me.Close()
        End If
    End Sub


    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' The parent's reference to this dialog is cleared before the parent itself is released,
        ' and only then does the dialog close.
        Me.MyParentForm._businessNameMessageBox = Nothing
        Me.MyParentForm = Nothing
        Me.Close()
    End Sub

    Private Sub BusinessNameMessageBoxDialog_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' IsShowing is true from activation until FormClosing resets it, so other code can check
        ' whether the dialog is up.
        Me.IsShowing = True
    End Sub
    Private Sub BusinessNameMessageBoxDialog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.IsShowing = False
        'Remember position for any future Business Name Validation Messages
        AppOptions.SetOptionByWorkstation(FormSetupKeys.Instance.BusinessNameValidationMessageBoxXCoordinate, CStr(Me.Location.X))
        AppOptions.SetOptionByWorkstation(FormSetupKeys.Instance.BusinessNameValidationMessageBoxYCoordinate, CStr(Me.Location.Y))
    End Sub

    Private Sub BusinessNameMessageBoxDialog_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Putting focus on OK lets a keypress dismiss the dialog right away instead of landing on
        ' a link.
        OKButton.Select()
    End Sub
End Class

End Namespace
