Imports BrateNo.Classes.DTO
Imports System.Windows.Forms

Namespace BrateNo.Classes
''' <summary>
''' Modal dialog, built in code, that lists registrations already using a business name. Each
''' document number is a link that opens that document. Shared fields hold the latest dialog and
''' list, so the click handlers always use the most recent Show call.
''' </summary>
Public NotInheritable Class BusinessNameMessageBox
#Region "Fields"

    Private Shared _form As Form
    Private Shared _registrations As List(Of BusinessRegistrationNameValidationResult)

    'Main form variables
    Private Const MAIN_FORM_WIDTH As Integer = 510
    Private Const MAIN_FORM_HEIGHT As Integer = 195

    'Link label and extra info variables to show when that link is viewed
    Private Const LINK_LABEL_STARTING_X_COORDINATE As Integer = 55
    Private Const EXTRA_INFO_LABEL_MAX_SIZE As Integer = 300
    Private Const Y_COORDINATE_INCREMENT_VALUE As Integer = 15

    'Icon variables
    Private Const ICON_X_COORDINATE As Integer = 15
    Private Const ICON_Y_COORDINATE As Integer = 16

    'Main message label variables
    Private Const MESSAGE_LABEL_X_COORDINATE As Integer = 55
    Private Const MESSAGE_LABEL_Y_COORDINATE As Integer = 28
    Private Const MESSAGE_LABEL_MAX_WIDTH As Integer = 425

    'Ok button variables
    Private Const OK_BUTTON_WIDTH As Integer = 72
    Private Const OK_BUTTON_HEIGHT As Integer = 23
    Private Const OK_BUTTON_X_COORDINATE As Integer = 415
    Private Const OK_BUTTON_Y_COORDINATE As Integer = 130

    'Panel variables
    Private Const MAIN_PANEL_WIDTH As Integer = 510
    Private Const MAIN_PANEL_HEIGHT As Integer = 130

#End Region

#Region "Methods"

    ''' <summary>
    ''' Not instantiable; use the shared Show method.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Returns the ShowDialog result. With no control box, the OK button, which returns OK, is the
    ''' way the dialog closes.
    ''' </summary>
    Public Shared Function Show(ByVal matchingRegistrations As List(Of BusinessRegistrationNameValidationResult), ByVal icon As Icon, ByVal nameEntered As String) As DialogResult
        'Initialize variables
        _registrations = matchingRegistrations
        _form = New Form
        Dim messageLabel As Label
        Dim pictureBox As PictureBox
        Dim mainPanel As Panel
        Dim okButton As Button

        'Setup the form and main panel
        _form.Size = New Size(MAIN_FORM_WIDTH, MAIN_FORM_HEIGHT)
        _form.Text = "Business name in use"
        _form.ShowInTaskbar = False
        _form.ControlBox = False
        _form.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog

        mainPanel = New Panel
        mainPanel.Size = New Size(MAIN_FORM_WIDTH, MAIN_PANEL_HEIGHT)
        mainPanel.Location = New Point(0, 0)
        mainPanel.BackColor = Color.White

        'Setup icon
        pictureBox = New PictureBox
        pictureBox.Location = New Point(ICON_X_COORDINATE, ICON_Y_COORDINATE)
        ' icon must not be Nothing, since its size and bitmap are read.
        pictureBox.Size = New Size(icon.Width, icon.Height)
        pictureBox.Image = icon.ToBitmap
        mainPanel.Controls.Add(pictureBox)

        'Setup header message using the entered business name
        messageLabel = New Label
        ' nameEntered must not be Nothing because ToUpper is called on it.
        messageLabel.Text = String.Format("The business name entered ""{0}"" is in use for the following document number(s):", nameEntered.ToUpper)
        messageLabel.Location = New Point(MESSAGE_LABEL_X_COORDINATE, MESSAGE_LABEL_Y_COORDINATE)
        messageLabel.AutoSize = True
        messageLabel.MaximumSize = New Size(MESSAGE_LABEL_MAX_WIDTH, 0)
        mainPanel.Controls.Add(messageLabel)

        'Setup the OK button
        okButton = New Button
        okButton.Text = "&OK"
        okButton.Size = New Size(OK_BUTTON_WIDTH, OK_BUTTON_HEIGHT)
        okButton.Location = New Point(OK_BUTTON_X_COORDINATE, OK_BUTTON_Y_COORDINATE)
        okButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        _form.Controls.Add(okButton)
        _form.AcceptButton = okButton
        AddHandler okButton.Click, AddressOf okButton_Click
        okButton.DialogResult = Windows.Forms.DialogResult.OK

        'Setup the link labels that show the matching registration
        _SetupLinkLabels(matchingRegistrations, mainPanel)

        'Add the main panel to the form and then show the form
        _form.Controls.Add(mainPanel)
        Dim dialog As Form = _form
        Try
            Return dialog.ShowDialog()
        Finally
            dialog.Dispose()
        End Try
    End Function

    Private Shared Sub _SetupLinkLabels(matchingRegistrations As List(Of BusinessRegistrationNameValidationResult), mainPanel As Panel)
        ' The first row sits at y 60, below the header, and each next row is at least 15 pixels
        ' lower, or lower still when the info label wraps. For example, the fourth row is at y 105.
        Dim currentYCoordinate As Integer = 60
        For Each registration As BusinessRegistrationNameValidationResult In matchingRegistrations
            'Create the document number link label
            Dim linkLabel As New LinkLabel
            linkLabel.Text = registration.DocumentNumber
            linkLabel.AutoSize = True
            linkLabel.Location = New Point(LINK_LABEL_STARTING_X_COORDINATE, currentYCoordinate)
            linkLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            'Create the info label that will hold extra information
            'First calculate where the info label needs to go
            Dim strRecordedDate As String = If(Not registration.RecordDate Is Nothing, registration.RecordDate.Value.ToShortDateString(), "Document not found")
            Dim xLocation As Integer = LINK_LABEL_STARTING_X_COORDINATE

            ' Measures the link text in its underlined font on the screen DC so the info label
            ' starts right after it. For example, a measured width of 60 puts the label at x 115.
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Dim sizes As SizeF = g.MeasureString(linkLabel.Text, linkLabel.Font)
                xLocation = CInt(xLocation + sizes.Width)
            End Using

            Dim infoLabel As New Label
            infoLabel.Text = String.Format(" recorded on {0} as {1}", strRecordedDate, registration.InstrumentName)
            infoLabel.AutoSize = True
            infoLabel.Location = New Point(xLocation, currentYCoordinate)
            infoLabel.TextAlign = ContentAlignment.TopLeft
            infoLabel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' A height of 0 lets the label wrap at 300 pixels with unlimited height.
            infoLabel.MaximumSize = New Size(EXTRA_INFO_LABEL_MAX_SIZE, 0)

            'Add handler to the link label so that it can open the document now
            AddHandler linkLabel.Click, AddressOf _OpenDocument

            'Add them to the main panel
            mainPanel.Controls.Add(linkLabel)
            mainPanel.Controls.Add(infoLabel)

            'Increment the Y coordinate for the next links
            currentYCoordinate += Math.Max(Y_COORDINATE_INCREMENT_VALUE, infoLabel.PreferredSize.Height)
        Next

        Dim overflow As Integer = currentYCoordinate + Y_COORDINATE_INCREMENT_VALUE - MAIN_PANEL_HEIGHT
        If overflow > 0 Then
            mainPanel.Height += overflow
            _form.Height += overflow
        End If
    End Sub

    Private Shared Sub _OpenDocument(sender As Object, e As EventArgs)
        ' The link text is the document number. SingleOrDefault throws if two registrations share
        ' that number.
        Dim docNum As String = DirectCast(sender, LinkLabel).Text
        Dim registration As BusinessRegistrationNameValidationResult = _registrations.SingleOrDefault(Function(reg) reg.DocumentNumber = docNum)
        Dim docID As Integer = registration.DocumentId

        Dim wasAlreadyOpen As Boolean = False
        ' A document already open in an MDI child is activated instead of opened again, and the
        ' restriction check is skipped.
        For Each child As Form In modMain.MainForm.MdiChildren
            If child.GetType().ToString() = "BrateNo.frmDocument" Then
                If DirectCast(child, BrateNo.frmDocument).lDocID = docID Then
                    child.Activate()
                    wasAlreadyOpen = True
                End If
            End If
        Next

        If Not wasAlreadyOpen Then
            ' Restricted documents need the view_res right. The toast shows for 4000 ms.
            If (IsDocRestricted(docID) AndAlso Not modMain.CurrentUser.HasRights("view_res")) Then
                modMain.ShowToast("That document is restricted.", 4000)
                Return
            End If
            If Not DocumentsModule.DocExists(docID) Then
                modMain.ShowToast("Document not found.", 4000)
            Else
                ' OpenedFrom and FromWorkflow are set before OpenDoc, and MdiParent before Show.
                With New frmDocument
                    .OpenedFrom = BrateNo.EnumsAndStructs.DocOpenSource.Grid
                    .FromWorkflow = False
                    .OpenDoc(docID)
                    .MdiParent = modMain.MainForm
                    .Show()
                End With
            End If

        End If
    End Sub

    Private Shared Sub okButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        _form.Close()
    End Sub

#End Region

End Class
End Namespace
