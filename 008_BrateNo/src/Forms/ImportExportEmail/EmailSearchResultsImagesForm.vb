' Lets a user email the page images of documents from a search result, either as one combined PDF
' per document or as single TIFF pages with annotations burned in, split across several messages
' when a size cap applies. The constructor starts a background worker that merges settings loaded
' from the database with the caller's document lists and options, and its completion handler
' configures the controls. On Send, validation fills the page filter and the watermark text. A
' second worker then fetches the images, converts them, groups them into messages in _imageGroups
' and sends each group through one shared SmtpClient. A fully successful run saves the recipient
' history and control state, then closes the form.
Namespace BrateNo.Forms.ImportExportEmail
Public Class EmailSearchResultsImagesForm
#Region " Private Member Variables "
    ''' <summary>
    ''' Loads initialization data off the UI thread; its handlers are attached by hand in the
    ''' constructor and removed in the Disposed handler, while the send worker uses Handles clauses.
    ''' </summary>
    Private ReadOnly _formLoadingWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' One client carries every message in a send and any confirmations; _SendMessage sets its
    ''' host, port, credentials and SSL each time it runs.
    ''' </summary>
    Private ReadOnly _smtpClient As New Net.Mail.SmtpClient
    Private WithEvents _sendEmailWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Built by _GroupImages and read by _SendMessage; each inner list becomes the attachments of
    ''' one email.
    ''' </summary>
    Private _imageGroups As List(Of List(Of BrateNo.Common.POCO.DocumentImage))
    ''' <summary>
    ''' Starts as the caller's options and is replaced by the merged database copy once the loading
    ''' worker finishes.
    ''' </summary>
    Private _initializationInfo As BrateNo.Common.Email.InitializationInfo.EmailSearchResultImagesInitializationInfo
    ''' <summary>
    ''' Cap in kilobytes, taken from the combo box value when Send is clicked and compared against
    ''' byte totals divided by 1024.
    ''' </summary>
    Private _maxMessageSize As Integer
    ''' <summary>
    ''' Nothing means every page; otherwise it holds the explicit page numbers parsed from the range
    ''' box.
    ''' </summary>
    Private _pagesToInclude As List(Of Integer)
    ''' <summary>
    ''' Filled by _Validate only when watermarking is on; the PDF combine and the cached watermark
    ''' bitmap both read it.
    ''' </summary>
    Private _watermarkText As String = String.Empty
#End Region

#Region " Constants "
    ''' <summary>
    ''' Key handed to Security.Decrypt to recover the stored SMTP password in _SendMessage.
    ''' </summary>
    Const SECURITY_DECRYPT_PASSWORD = "<DECRYPTION_KEY_PLACEHOLDER>"
#End Region

#Region " Public Constructor "
    Public Sub New(ByVal initializationInfo As BrateNo.Common.Email.InitializationInfo.EmailSearchResultImagesInitializationInfo)
        InitializeComponent()
        _initializationInfo = initializationInfo
        ' Handlers must be attached before RunWorkerAsync below, or the loaded settings would
        ' never reach the controls.
        AddHandler _formLoadingWorker.DoWork, AddressOf _GetFormInitializationInfo
        AddHandler _formLoadingWorker.RunWorkerCompleted, AddressOf _InitializeForm
        _formLoadingWorker.RunWorkerAsync()
    End Sub
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' Collapses a page-level image list into one entry per document, whose PDFImage is the
    ''' combined PDF of that document's page files. Each document's pages must arrive next to each
    ''' other, which the ascending DocumentId sort in _GetImagesToSend provides; a document split
    ''' into two runs would yield two entries. Example: ids 4, 4, 9 give two entries, document 4
    ''' with two page paths and document 9 with one.
    ''' </summary>
    Private Function _CombineImagesPerDocument(ByVal imagesToSendCopy As List(Of BrateNo.Common.POCO.DocumentImage)) As List(Of BrateNo.Common.POCO.DocumentImage)
        Dim documentId As Integer
        Dim documentImage As New BrateNo.Common.POCO.DocumentImage()
        Dim redactedPages As New List(Of String)
        Dim redactedCombined As New List(Of BrateNo.Common.POCO.DocumentImage)

        For Each sourceImage As BrateNo.Common.POCO.DocumentImage In imagesToSendCopy
            ' A change of id closes the previous document; documentId starts at 0, so the first
            ' image opens a new entry unless its id is 0.
            If sourceImage.DocumentId <> documentId Then
                ' On the first pass no pages have been collected, so nothing is flushed until a
                ' document has actually been started.
                If redactedPages.Any AndAlso documentImage.PDFImage IsNot Nothing Then
                    documentImage.PDFImage = CombineImagesAndGetRedactedPDF(redactedPages, _watermarkText)
                    redactedCombined.Add(documentImage)
                    redactedPages.Clear()
                End If
                documentImage = New BrateNo.Common.POCO.DocumentImage()
                documentId = sourceImage.DocumentId
                documentImage.DocumentId = sourceImage.DocumentId
                documentImage.DocumentNumber = sourceImage.DocumentNumber
                documentImage.ImagePath = sourceImage.ImagePath
                documentImage.OriginalFileBytes = sourceImage.OriginalFileBytes
                ' A non-Nothing stream marks the entry as started, so the flush check above passes
                ' for it when the next document begins.
                documentImage.PDFImage = New IO.MemoryStream
            End If
            redactedPages.Add(sourceImage.ImagePath)
        Next

        ' The last document is never closed inside the loop, so it is flushed here.
        documentImage.PDFImage = CombineImagesAndGetRedactedPDF(redactedPages, _watermarkText)
        redactedCombined.Add(documentImage)

        Return redactedCombined

    End Function
    ''' <summary>
    ''' For TIFF sending, renders each page file with its annotations burned in, and the watermark
    ''' tiled over it if checked, into an in-memory TIFF stored on the image. Pages whose file is
    ''' missing keep a Nothing TiffImageStream, which _SendMessage skips when attaching. One viewer
    ''' and one encoder are reused for every page and disposed at the end.
    ''' </summary>
    Private Sub _GetRedactedTiffImages(ByVal imagesToSend As List(Of BrateNo.Common.POCO.DocumentImage))
        Dim redactedViewer As New Atalasoft.Annotate.UI.AnnotateViewer
        Dim redactedEncoder As New Atalasoft.Imaging.Codec.TiffEncoder(Atalasoft.Imaging.Codec.TiffCompression.Modified, False)
        For Each documentImage As BrateNo.Common.POCO.DocumentImage In imagesToSend
            If IO.File.Exists(documentImage.ImagePath) Then
                documentImage.TiffImageStream = New IO.MemoryStream
                redactedViewer.Open(documentImage.ImagePath, 0, True)
                If WatermarkImagesCheckBox.Checked Then
                    redactedViewer.Image = _RenderWatermark(redactedViewer.Image)
                End If
                redactedViewer.Burn()
                redactedViewer.Save(documentImage.TiffImageStream, redactedEncoder)
                ' Rewind so the mail attachment reads the stream from the start.
                documentImage.TiffImageStream.Position = 0
                ' Drop the loaded page so the next Open starts from an empty viewer.
                redactedViewer.Images.Clear()
            End If
        Next
        redactedViewer.Dispose()
    End Sub
    ''' <summary>
    ''' Runs on the loading worker thread. Fetches the server, credential, disclaimer and default
    ''' text settings for the current user, then copies over the document id lists and option flags
    ''' that only the caller knows. It also loads the user's address history for the suggestion
    ''' lists.
    ''' </summary>
    Private Sub _GetFormInitializationInfo(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim emailService As New Services.EmailService(modMain.SqlConnectionString)
        Dim initializationFromDatabase As BrateNo.Common.Email.InitializationInfo.EmailSearchResultImagesInitializationInfo = emailService.GetEmailSearchResultsFormInitializationInfo(modMain.CurrentUser.UserID)
        initializationFromDatabase.AllDocumentIds = _initializationInfo.AllDocumentIds
        initializationFromDatabase.AllowAllDocumentsOption = _initializationInfo.AllowAllDocumentsOption
        initializationFromDatabase.AllowSelectedDocumentsOption = _initializationInfo.AllowSelectedDocumentsOption
        initializationFromDatabase.SelectedDocumentIds = _initializationInfo.SelectedDocumentIds
        initializationFromDatabase.SupportSplitting = _initializationInfo.SupportSplitting

        Dim userService As New Services.UserService(modMain.SqlConnectionString)
        _userEmailAddresses = userService.GetUserEmailAddressListing(modMain.CurrentUser.UserID)

        ' Swapped in last so the completion handler sees the merged object.
        _initializationInfo = initializationFromDatabase

    End Sub
    ''' <summary>
    ''' Picks all or selected document ids from the radio buttons and asks the document service for
    ''' their images, filtered by _pagesToInclude and excluding private images.
    ''' </summary>
    Private Function _GetImagesToSend() As List(Of BrateNo.Common.POCO.DocumentImage)
        Dim documentService As New Services.DocumentService(modMain.SqlConnectionString)
        Dim documentIds As List(Of Integer)

        If Me.RadioButtonSendFromAllDocuments.Checked Then
            documentIds = _initializationInfo.AllDocumentIds
        ElseIf Me.RadioButtonSendFromSelectedDocuments.Checked Then
            documentIds = _initializationInfo.SelectedDocumentIds
        End If

        Dim criteria As New BrateNo.Common.Criteria.GetDocumentImagesCriteria
        ' Ascending order keeps each document's pages together, which _CombineImagesPerDocument
        ' relies on to build one PDF per document.
        criteria.DocumentIds = (From documentId In documentIds Order By documentId).ToList
        criteria.PageFilter = _pagesToInclude
        criteria.IncludePrivateImages = False

        Return documentService.GetDocumentImagesForDocuments(criteria)

    End Function
    ''' <summary>
    ''' Partitions the images into per-message attachment lists in _imageGroups, reusing the list
    ''' across sends. With splitting, images are packed in order until adding the next one would
    ''' push the total over _maxMessageSize kilobytes. Without splitting, each image gets a message
    ''' of its own.
    ''' </summary>
    Private Sub _GroupImages(imagesToSend As List(Of BrateNo.Common.POCO.DocumentImage))

        ' Identify the sizes of each message, grouping images according to the email message that they will be attached to.
        Dim runningSize As Integer = 0
        Dim currentGroup As New List(Of BrateNo.Common.POCO.DocumentImage)
        If _initializationInfo.SupportSplitting Then
            If _imageGroups Is Nothing Then
                _imageGroups = New List(Of List(Of BrateNo.Common.POCO.DocumentImage))
            Else
                _imageGroups.Clear()
            End If

            For Each image As BrateNo.Common.POCO.DocumentImage In imagesToSend

                If CheckboxSendAsSinglePdf.Checked Then
                    ' Use the size of the PDF, since we are sending PDFs
                    If runningSize > 0 AndAlso (runningSize + image.PDFImage.Length) / 1024 > _maxMessageSize Then
                        ' Not enough room for this attachment, so start a new message
                        _imageGroups.Add(currentGroup)
                        runningSize = 0
                        currentGroup = New List(Of BrateNo.Common.POCO.DocumentImage)
                    End If
                    currentGroup.Add(image)
                    runningSize += image.PDFImage.Length ' Don't need to account for the blocksize padding, since we're only ever going to be under 1024MB anyway, or way over that down the line.                
                Else
                    ' Use the size of the original file, since we are sending TIF images
                    If runningSize > 0 AndAlso (runningSize + image.OriginalFileBytes) / 1024 > _maxMessageSize Then
                        ' Not enough room for this attachment, so start a new message
                        _imageGroups.Add(currentGroup)
                        runningSize = 0
                        currentGroup = New List(Of BrateNo.Common.POCO.DocumentImage)
                    End If
                    currentGroup.Add(image)
                    runningSize += image.OriginalFileBytes ' Don't need to account for the blocksize padding, since we're only ever going to be under 1024MB anyway, or way over that down the line.                
                End If
            Next

            ' Need one more group to wrap up.
            _imageGroups.Add(currentGroup)
        Else
            ' Don't need to calculate the sizes, since we're simply going to attach each image to a message by itself.
            If _imageGroups Is Nothing Then
                _imageGroups = New List(Of List(Of BrateNo.Common.POCO.DocumentImage))
            Else
                _imageGroups.Clear()
            End If
            For Each image As BrateNo.Common.POCO.DocumentImage In imagesToSend
                _imageGroups.Add(New List(Of BrateNo.Common.POCO.DocumentImage) From {image})
            Next
        End If
    End Sub
    Private Function _GetValidEmailAddresses(ByRef unparsedAddresses As String) As List(Of String)
        Dim emailService As New Services.EmailService(modMain.SqlConnectionString)
        Dim addressList As String() = unparsedAddresses.Split(";")

        Return (From address In addressList Where address.Length > 0 AndAlso emailService.IsEmailAddressValid(address.Trim) Select address.Trim).ToList
    End Function
    ''' <summary>
    ''' Runs when the loading worker completes. A load error shows the message and disables Send,
    ''' leaving the rest of the form unconfigured.
    ''' </summary>
    Private Sub _InitializeForm(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.ButtonSend.Enabled = False
            Return
        End If
        ' Are splitting options allowed?  If not, then hide those options on the screen.
        Me.RadioButtonSendFromAllDocuments.Enabled = _initializationInfo.AllowAllDocumentsOption
        Me.RadioButtonSendFromSelectedDocuments.Enabled = _initializationInfo.AllowSelectedDocumentsOption
        ' All documents is preselected only when the selected-documents option is unavailable.
        Me.RadioButtonSendFromAllDocuments.Checked = Not Me.RadioButtonSendFromSelectedDocuments.Enabled

        Me.MailOptionsGroupBox.Visible = _initializationInfo.SupportSplitting
        If _initializationInfo.SupportSplitting Then
            ' Set up the MaxMessageSize drop down
            Dim sizes As New List(Of BrateNo.Common.POCO.Lookups.StandardComboBoxItem)
            ' Values are kilobytes (10240, 5120, 1024, 500), matching the bytes/1024 comparison in
            ' _GroupImages.
            sizes.Add(New BrateNo.Common.POCO.Lookups.StandardComboBoxItem(10 * 1024, "10 MB"))
            sizes.Add(New BrateNo.Common.POCO.Lookups.StandardComboBoxItem(5 * 1024, "5 MB (Recommended)"))
            sizes.Add(New BrateNo.Common.POCO.Lookups.StandardComboBoxItem(1 * 1024, "1 MB"))
            sizes.Add(New BrateNo.Common.POCO.Lookups.StandardComboBoxItem(500, "500 KB"))
            Me.ComboBoxMaxMessageSize.DataSource = sizes
            Me.ComboBoxMaxMessageSize.DisplayMember = "DisplayText"
            Me.ComboBoxMaxMessageSize.ValueMember = "Value"
            Me.ComboBoxMaxMessageSize.SelectedIndex = 1 ' Set default value of 5MB to align with 2008 functionality.
        Else
            ' Moves the source group box into the hidden options box's spot. With splitting off
            ' the combo has no items, so the size read at Send is 0, and _GroupImages never uses
            ' it.
            Me.GroupBoxSendImagesFrom.Location = Me.MailOptionsGroupBox.Location
        End If

        ' Load form setting and populate the text boxes with default values.
        Dim controls As New ControlStateSerialization()
        controls.AddControl(Me.ComboBoxMaxMessageSize)
        controls.AddControl(Me.CheckboxSendAsSinglePdf)
        If Not String.IsNullOrWhiteSpace(_initializationInfo.FormState) Then
            controls.SetState(_initializationInfo.FormState)
        End If

        Me.TextBoxSubject.Text = _initializationInfo.DefaultEmailSubject
        Me.TextBoxBody.Text = _initializationInfo.DefaultEmailBody
        ' ReportProgress in _SendMessage requires this flag, or the call throws.
        Me._sendEmailWorker.WorkerReportsProgress = True
        Me._sendEmailWorker.WorkerSupportsCancellation = True

        ' Watermarking defaults on when the global option is "yes", and only users with the right
        ' may change it.
        WatermarkImagesCheckBox.Checked = AppOptions.GetOption("watermark_default") = "yes"
        WatermarkImagesCheckBox.Enabled = CurrentUser.HasRights("access_watermark_default")

        ' Suggestion lists for all three recipient boxes come from the address history loaded on
        ' the worker.
        TextBoxTo.Values = _userEmailAddresses.ToArray
        TextBoxCCRecipients.Values = _userEmailAddresses.ToArray
        TextBoxBCCRecipients.Values = _userEmailAddresses.ToArray

    End Sub
    ''' <summary>
    ''' Persists the size and PDF choices per user so a later _InitializeForm can restore them; the
    ''' control set must match the one used when restoring.
    ''' </summary>
    Private Sub _SaveFormSettings()
        ' Save the state of the form settings for the current user.
        Dim controls As New ControlStateSerialization()
        controls.AddControl(Me.ComboBoxMaxMessageSize)
        controls.AddControl(Me.CheckboxSendAsSinglePdf)

        AppOptions.SetOptionByUser("email_document_search_results_form_state", modMain.CurrentUser.UserID, controls.GetState, Nothing)

    End Sub
    ''' <summary>
    ''' Shows the lookup dialog. The chosen address replaces a blank box or is appended after "; ".
    ''' Suggestions are reloaded whether or not an address was chosen.
    ''' </summary>
    Private Sub _SelectAndPopulateEmailAddresses(targetTextBox As TextBox)
        Dim lookupForm As New EmailLookupForm()
        If lookupForm.ShowDialog(Me) = DialogResult.OK Then
            If targetTextBox.Text.Trim.Length = 0 Then
                targetTextBox.Text = lookupForm.SelectedAddress
            Else
                targetTextBox.Text = targetTextBox.Text & "; " & lookupForm.SelectedAddress
            End If
        End If
        _RefreshAutoSuggests()
    End Sub
    Private Sub _RefreshAutoSuggests()
        Dim userService As New Services.UserService(modMain.SqlConnectionString)
        _userEmailAddresses = userService.GetUserEmailAddressListing(modMain.CurrentUser.UserID)
        TextBoxTo.Values = _userEmailAddresses.ToArray
        TextBoxCCRecipients.Values = _userEmailAddresses.ToArray
        TextBoxBCCRecipients.Values = _userEmailAddresses.ToArray
    End Sub
    ''' <summary>
    ''' Runs on the send worker. Configures the shared SmtpClient once, then builds and sends one
    ''' MailMessage per group in _imageGroups, each with the same recipients, body and disclaimer. A
    ''' failed message is reported and sets the result to False, but later groups are still
    ''' attempted, so a partial send returns False after some mail has gone out.
    ''' </summary>
    Private Function _SendMessage(messageInfo As BrateNo.Common.Email.MessageInfo) As Boolean

        Dim successful As Boolean = True
        Dim security As New BrateNoSecUtil.Security()
        ' 1-based counter for the sequence prefix in split subjects.
        Dim messageNumber As Integer = 1

        ' Set up Smtp client
        _smtpClient.Host = _initializationInfo.EmailServer
        _smtpClient.Port = _initializationInfo.EmailPort
        If _initializationInfo.EmailRequiresAuthorization Then
            _smtpClient.UseDefaultCredentials = False
            Dim password As String = security.Decrypt(_initializationInfo.EmailPassword, SECURITY_DECRYPT_PASSWORD)
            _smtpClient.Credentials = New Net.NetworkCredential(_initializationInfo.EmailUsername, password)
        End If
        _smtpClient.EnableSsl = _initializationInfo.EmailUsingSSL


        ' Each group is one email. With three groups, the second goes out as "[2 of 3] " followed
        ' by the typed subject, and the status text shows the same count.
        For Each imageGroup As List(Of BrateNo.Common.POCO.DocumentImage) In _imageGroups

            ' Set up Mail Message
            Dim mailMessage As New Net.Mail.MailMessage

            ' Set Subject Line
            If _imageGroups.Count > 1 Then
                ' Add sequence number to subject line if multiple messages are being sent.
                mailMessage.Subject = "[" & messageNumber & " of " & _imageGroups.Count & "] " & messageInfo.Subject
                _sendEmailWorker.ReportProgress(50, "Sending message " & messageNumber & " of " & _imageGroups.Count & "...")
            Else
                ' No sequence necessary - only one message is being sent.
                mailMessage.Subject = messageInfo.Subject
                _sendEmailWorker.ReportProgress(50, "Sending message...")
            End If

            ' Set Recipients
            For Each toAddress In _GetValidEmailAddresses(messageInfo.ToRecipientsString)
                ' Recipient strings are parsed again for every group, so each message in a split
                ' send goes to the same filtered addresses.
                mailMessage.To.Add(toAddress)
            Next
            For Each cCAddress In _GetValidEmailAddresses(messageInfo.CCRecipientsString)
                mailMessage.CC.Add(cCAddress)
            Next
            For Each bCCAddress In _GetValidEmailAddresses(messageInfo.BCCRecipientsString)
                mailMessage.Bcc.Add(bCCAddress)
            Next

            ' Indicate "From Address" information
            mailMessage.From = New Net.Mail.MailAddress(messageInfo.FromAddress, messageInfo.FromName)

            ' Set Body
            mailMessage.Body = messageInfo.Body

            ' Add attachments
            For Each imageInfo As BrateNo.Common.POCO.DocumentImage In imageGroup
                ' PDF entries are named by document number alone; TIFF pages add a four-digit page
                ' number, so page 7 of document 1234 becomes 1234-0007.tif.
                Dim attachmentName As String
                If CheckboxSendAsSinglePdf.Checked Then
                    attachmentName = String.Format("{0}_Images.pdf", imageInfo.DocumentNumber)
                    mailMessage.Attachments.Add(New Net.Mail.Attachment(imageInfo.PDFImage, attachmentName))
                Else
                    attachmentName = String.Format("{0}-{1}.tif", imageInfo.DocumentNumber, imageInfo.PageNumber.ToString("0000.##"))
                    If imageInfo.TiffImageStream IsNot Nothing Then mailMessage.Attachments.Add(New Net.Mail.Attachment(imageInfo.TiffImageStream, attachmentName))
                End If
            Next

            ' Add in the disclaimer, if set up to do so
            If _initializationInfo.EmailsIncludeDisclaimer Then
                ' The disclaimer goes three line breaks below the user's body; a confirmation
                ' quotes this final body.
                mailMessage.Body += Environment.NewLine & Environment.NewLine & Environment.NewLine & _initializationInfo.EmailDisclaimer
            End If

            ' Send the message
            Try
                ' A failure while sending the confirmation is reported on its own, so the
                ' message still counts as sent.
                _smtpClient.Send(mailMessage)

                ' Send a confirmation back to our from address
                If _initializationInfo.SendEmailConfirmations Then
                    Try
                        _SendConfirmation(mailMessage)
                    Catch confirmationEx As Exception
                        MessageBox.Show(confirmationEx.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Catch ex As Net.Mail.SmtpException When ex.ToString.Contains("Exceeded storage allocation.")
                ' The server's storage rejection is matched by text in the exception. The advice
                ' points the user at splitting, since one PDF per document cannot be divided
                ' across messages.
                MessageBox.Show("The attachment (or one of the attachments) has been rejected by your mail server as being too large. Try unchecking the send all images from each document as single pdf checkbox to allow the attachment to be split.", "Send Email", MessageBoxButtons.OK, MessageBoxIcon.Error)
                successful = False
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
                successful = False
            End Try
            ' Advanced even after a failure, so later subjects keep their place in the sequence.
            messageNumber += 1
        Next

        Return successful

    End Function
    ''' <summary>
    ''' Sends a plain-text summary of a sent message back to its From address over the same client:
    ''' subject, send time, each To, CC and BCC address, each attachment with its size, and the
    ''' quoted body. Exceptions propagate to the caller in _SendMessage.
    ''' </summary>
    Private Sub _SendConfirmation(mailMessage As Net.Mail.MailMessage)
        ' Set up Mail Message
        Dim confirmationMail As New Net.Mail.MailMessage

        ' Set subject line
        confirmationMail.Subject = "MelriBex Email Confirmation"

        ' Set body
        confirmationMail.Body = "An email message with the subject """ & mailMessage.Subject & """ was sent from BrateNo on " & Now.ToShortDateString() & " at " & Now.ToShortTimeString() & "."

        ' Set to, from, and attachment info
        confirmationMail.To.Add(mailMessage.From.Address)
        confirmationMail.From = mailMessage.From

        Dim additionalText As String = Environment.NewLine & Environment.NewLine & "The message went to the following recipient(s):"
        For Each toAddress In mailMessage.To
            additionalText = additionalText & Environment.NewLine & "    " & toAddress.Address
        Next
        ' CC and BCC headings appear only when those lists have entries.
        If mailMessage.CC.Count > 0 Then
            additionalText = additionalText & Environment.NewLine & "With Courtesy Copies sent to:"
        End If
        For Each ccAddress In mailMessage.CC
            additionalText = additionalText & Environment.NewLine & "    " & ccAddress.Address
        Next
        If mailMessage.Bcc.Count > 0 Then
            additionalText = additionalText & Environment.NewLine & "With Blind Courtesy Copies sent to:"
        End If
        For Each bccAddress In mailMessage.Bcc
            additionalText = additionalText & Environment.NewLine & "    " & bccAddress.Address
        Next
        confirmationMail.Body += additionalText

        Dim attachmentText As String = ""
        For Each attachment In mailMessage.Attachments
            ' The heading is written with the first attachment, so a message without attachments
            ' gets no attachment section.
            If String.IsNullOrWhiteSpace(attachmentText) Then
                attachmentText = Environment.NewLine & Environment.NewLine & "With the following attachment(s):"
            End If
            ' Size is bytes/1024 rounded by CInt, plus 1; for example, 3000 bytes gives 2.93,
            ' rounds to 3, and is shown as 4 KB.
            attachmentText = attachmentText & Environment.NewLine & "    " & attachment.Name & "  (" & (CInt(attachment.ContentStream.Length / 1024) + 1) & " KB)"
        Next
        confirmationMail.Body = confirmationMail.Body & attachmentText & Environment.NewLine & Environment.NewLine & "The message included the following text:" & Environment.NewLine & """" & mailMessage.Body & """"

        ' Send the message.
        _smtpClient.Send(confirmationMail)


    End Sub
    ''' <summary>
    ''' Switches every input and both action buttons together while a send is running; the callers
    ''' handle the progress bar and status label.
    ''' </summary>
    Private Sub _SetControlState(isEnabled As Boolean)
        Me.TextBoxTo.Enabled = isEnabled
        Me.TextBoxSubject.Enabled = isEnabled
        Me.TextBoxBody.Enabled = isEnabled
        Me.ButtonSelectToAddresses.Enabled = isEnabled
        Me.ButtonSend.Enabled = isEnabled
        Me.ButtonCancel.Enabled = isEnabled
        Me.TextBoxCCRecipients.Enabled = isEnabled
        Me.ButtonSelectCCAddresses.Enabled = isEnabled
        Me.TextBoxBCCRecipients.Enabled = isEnabled
        Me.ButtonSelectBCCAddresses.Enabled = isEnabled
        Me.MailOptionsGroupBox.Enabled = isEnabled
        Me.ImageRangeGroupBox.Enabled = isEnabled
        Me.GroupBoxSendImagesFrom.Enabled = isEnabled
    End Sub
    ''' <summary>
    ''' Fills _pagesToInclude from the page range box and reports whether the text parsed. Spaces
    ''' are removed first. Entries are comma-separated single pages or start-end ranges, so "1-3, 7"
    ''' gives 1, 2, 3, 7. With All pages checked the filter is Nothing.
    ''' </summary>
    Private Function _SetAndValidateImageRange() As Boolean
        Dim isValid As Boolean = True
        If Me.RadioButtonAllPages.Checked Then
            _pagesToInclude = Nothing
            isValid = True
        ElseIf Me.RadioButtonPageRange.Checked Then
            Try
                _pagesToInclude = New List(Of Integer)
                ' Writing the stripped text back raises TextChanged, which keeps
                ' RadioButtonPageRange checked as long as text remains.
                PageRangeTextBox.Text = PageRangeTextBox.Text.Replace(" ", "")
                Dim pageRanges As String() = Split(PageRangeTextBox.Text, ",") ' Get the user input
                For Each range In pageRanges


                    ' Separate into two components: start and end page numbers.
                    If range.Contains("-") Then
                        Dim rangeItems As String() = range.Split("-")
                        ' "1-2-3" splits into three parts and "a-3" holds a non-number, so both
                        ' fail here and the partial list is cleared.
                        If rangeItems.Length <> 2 OrElse (From value In rangeItems Where Not IsNumeric(value)).Any Then
                            PageRangeTextBox.SelectAll()
                            isValid = False
                            _pagesToInclude.Clear()
                            Exit For
                        End If

                        ' Convert to an integer so we can perform a for/next loop.
                        Dim startPage As Integer = CType(rangeItems(0), Integer)
                        Dim endPage As Integer = CType(rangeItems(1), Integer)

                        ' Add only the page numbers of the range to our list of pages from static images entered by the user.
                        For pageNum As Integer = startPage To endPage
                            _pagesToInclude.Add(pageNum)
                        Next
                    Else
                        If IsNumeric(range) Then
                            ' Val returns a Double, which is converted to Integer when added.
                            _pagesToInclude.Add(Val(range))
                        Else
                            ' Range value is not numeric.
                            isValid = False
                            _pagesToInclude.Clear()
                            Exit For
                        End If
                    End If
                Next
            Catch ex As Exception
                ' A conversion too large for Integer throws and ends up here, failing validation.
                PageRangeTextBox.SelectAll()
                isValid = False
            End Try
        End If

        Return isValid
    End Function
    ''' <summary>
    ''' Saves every non-blank, trimmed address from the three recipient boxes to the user's history,
    ''' which feeds the suggestion lists.
    ''' </summary>
    Private Sub _UpdateUserEmailAddressList()
        Dim userService As New Services.UserService(modMain.SqlConnectionString)

        Dim allAddressesNoSpaces As String = String.Format("{0};{1};{2}", Me.TextBoxTo.Text, Me.TextBoxCCRecipients.Text, Me.TextBoxBCCRecipients.Text)
        Dim addressArray As String() = allAddressesNoSpaces.Split(";")
        Dim cleanedList As New List(Of String)
        cleanedList.AddRange((From s In addressArray Where Not String.IsNullOrWhiteSpace(s) Select s.Trim))
        userService.UpdateUserEmailAddressList(cleanedList, modMain.CurrentUser.UserID)

    End Sub
    ''' <summary>
    ''' Collects warnings for a missing recipient, missing From setup, invalid addresses, an
    ''' unparsable page range and empty watermark text. Every item is a Warning, so the send goes
    ''' ahead whenever the results dialog returns OK. It also sets _pagesToInclude and
    ''' _watermarkText, which the send depends on.
    ''' </summary>
    Private Function _Validate() As Boolean
        Dim isValid As Boolean = True
        Dim emailService As New Services.EmailService(modMain.SqlConnectionString)

        ' Validate initialization info.
        Dim validationList As New List(Of BrateNo.Common.Core.ValidationItem)

        ' Validate recipients
        Dim toRecipients As List(Of String) = (From s In Me.TextBoxTo.Text.Split(";") Select s.Trim).ToList
        Dim ccRecipients As List(Of String) = (From s In Me.TextBoxCCRecipients.Text.Split(";") Select s.Trim).ToList
        Dim bccRecipients As List(Of String) = (From s In Me.TextBoxBCCRecipients.Text.Split(";") Select s.Trim).ToList
        If String.IsNullOrWhiteSpace(Me.TextBoxTo.Text) Then validationList.Add(New BrateNo.Common.Core.ValidationItem With {.Message = "Please enter at least one recipient", .Severity = BrateNo.Common.Enums.ErrorSeverity.Warning})

        ' Validate that system from address information has been set up.
        If String.IsNullOrWhiteSpace(_initializationInfo.EmailFromAddress) Then
            validationList.Add(New BrateNo.Common.Core.ValidationItem With {.Message = "There is no email from address setup in the email settings form.", .Severity = BrateNo.Common.Enums.ErrorSeverity.Warning})
        End If

        ' Validate that email addresses entered in the form is correct.
        If emailService.AreAnyEmailAddressesInvalid((From toAddress In toRecipients Where Not String.IsNullOrWhiteSpace(toAddress)).ToList) Then validationList.Add(New BrateNo.Common.Core.ValidationItem With {.Message = "One or more TO addresses are not valid.", .Severity = BrateNo.Common.Enums.ErrorSeverity.Warning})
        If emailService.AreAnyEmailAddressesInvalid((From ccAddress In ccRecipients Where Not String.IsNullOrWhiteSpace(ccAddress)).ToList) Then validationList.Add(New BrateNo.Common.Core.ValidationItem With {.Message = "One or more CC addresses are not valid.", .Severity = BrateNo.Common.Enums.ErrorSeverity.Warning})
        If emailService.AreAnyEmailAddressesInvalid((From bccAddress In bccRecipients Where Not String.IsNullOrWhiteSpace(bccAddress)).ToList) Then validationList.Add(New BrateNo.Common.Core.ValidationItem With {.Message = "One or more BCC addresses are not valid.", .Severity = BrateNo.Common.Enums.ErrorSeverity.Warning})
        If Not _SetAndValidateImageRange() Then validationList.Add(New BrateNo.Common.Core.ValidationItem With {.Message = "Invalid Image Range.", .Severity = BrateNo.Common.Enums.ErrorSeverity.Warning})

        If WatermarkImagesCheckBox.Checked Then
            ' Read again on every validation, because the PDF combine and getWatermark both use
            ' this field.
            _watermarkText = AppOptions.GetOption("watermark_text")
            If _watermarkText = "" Then
                validationList.Add(New BrateNo.Common.Core.ValidationItem With {.Message = "There is no value set for watermark text.", .Severity = BrateNo.Common.Enums.ErrorSeverity.Warning})
            End If
        End If


        If validationList.Any Then
            Dim validationForm As New MiscellaneousDialogs.DisplayValidationResultsForm(validationList)
            If validationForm.ShowDialog(Me) <> DialogResult.OK Then
                isValid = False
            End If
        End If

        Return isValid

    End Function
    ''' <summary>
    ''' Tiles the watermark bitmap across the page, shifting every second row left by half a mark
    ''' width, and returns the same image after drawing on it. The loop bounds are inclusive: a 2550
    ''' x 3300 page with a 1000 x 800 mark gets rows 0 to 4 and columns 0 to 2, so marks at the
    ''' edges run past them.
    ''' </summary>
    Private Function _RenderWatermark(image As Atalasoft.Imaging.AtalaImage) As Atalasoft.Imaging.AtalaImage
        Dim canvas As New Atalasoft.Imaging.Drawing.Canvas(image)
        Dim mark = getWatermark()

        Dim ioc As New Atalasoft.Imaging.ImageProcessing.OverlayCommand(mark, New Point(0, 0), System.Drawing.Color.White)

        Dim skip = False
        Dim markSize = mark.Size
        For yy As Double = 0 To image.Height / markSize.Height ' Tile it from here until the image is covered (it shouldn't usually redraw once)
            For xx As Double = 0 To image.Width / markSize.Width

                Dim loc = New Point(xx * markSize.Width, yy * markSize.Height)
                If skip Then
                    loc.X -= markSize.Width / 2 ' offset every other row by half a watermark
                End If
                ioc.Position = loc
                ioc.Apply(image)
            Next

            ' skip every other row for the stagger-ish effect
            skip = Not skip
        Next

        Return image
    End Function

    ''' <summary>
    ''' Watermark bitmap cached after its first build; the text read at that moment is reused for
    ''' every later page while the form lives.
    ''' </summary>
    Dim mark As Atalasoft.Imaging.AtalaImage
    ''' <summary>
    ''' Draws the watermark text once into a white-backed 32-bit bitmap sized by CalculateTextSize:
    ''' bold 128-point Arial in a 45-degree text format, black at alpha 32 so it prints faintly.
    ''' </summary>
    Private Function getWatermark() As Atalasoft.Imaging.AtalaImage
        If mark Is Nothing Then
            Dim txt = _watermarkText
            Dim font = New Font("Arial", 128, FontStyle.Bold)
            Dim brush = New Atalasoft.Imaging.Drawing.SolidFill(Color.FromArgb(32, Color.Black))
            Dim format = New Atalasoft.Imaging.Drawing.TextFormat(Atalasoft.Imaging.Drawing.TextAlignment.Near, 45)
            Dim sz = Atalasoft.Imaging.Drawing.Canvas.CalculateTextSize(txt, font, format)
            mark = New Atalasoft.Imaging.AtalaImage(sz.Width, sz.Height, Atalasoft.Imaging.PixelFormat.Pixel32bppBgra, Color.White) ' empty background for it
            Dim canvas = New Atalasoft.Imaging.Drawing.Canvas(mark)
            canvas.DrawText(txt, New Point(0, 0), font, brush, format) ' Watermark time.
        End If

        Return mark
    End Function


#End Region

#Region " Event Handlers "
    ''' <summary>
    ''' When the user's BCC-default option is set, prefills BCC with their own address and a
    ''' trailing separator so more can be typed.
    ''' </summary>
    Private Sub EmailSearchResultsImagesForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim utilitiesService As New Services.UtilitiesService(SqlConnectionString)

        If utilitiesService.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria("email_bcc_default", CurrentUser.UserID)) Then
            TextBoxBCCRecipients.Text = String.Format("{0};", utilitiesService.GetOption(New BrateNo.Common.Criteria.OptionCriteria("email_address", CurrentUser.UserID)))
        End If

    End Sub
    Private Sub ButtonSelectBCCAddresses_Click(sender As Object, e As System.EventArgs) Handles ButtonSelectBCCAddresses.Click
        _SelectAndPopulateEmailAddresses(Me.TextBoxBCCRecipients)
    End Sub
    Private Sub ButtonSelectCCAddresses_Click(sender As Object, e As System.EventArgs) Handles ButtonSelectCCAddresses.Click
        _SelectAndPopulateEmailAddresses(Me.TextBoxCCRecipients)
    End Sub
    Private Sub ButtonSelectToAddresses_Click(sender As Object, e As System.EventArgs) Handles ButtonSelectToAddresses.Click
        _SelectAndPopulateEmailAddresses(Me.TextBoxTo)
    End Sub
    ''' <summary>
    ''' Runs off the UI thread with the MessageInfo built in ButtonSend_Click. It fetches the
    ''' images, turns them into per-document PDFs or per-page TIFF streams, groups and sends them,
    ''' and stores the outcome in e.Result. When no images come back or the argument is missing,
    ''' e.Result stays Nothing; the completion handler reads that as failure and re-enables the
    ''' form.
    ''' </summary>
    Private Sub _sendEmailWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles _sendEmailWorker.DoWork
        Dim messageInfo As BrateNo.Common.Email.MessageInfo = TryCast(e.Argument, BrateNo.Common.Email.MessageInfo)
        If messageInfo IsNot Nothing Then
            ' Get list of images that should be included in the email.  Filter for simple "all", "selected", "specific range" as well as security.
            Dim imagesToSend As List(Of BrateNo.Common.POCO.DocumentImage) = _GetImagesToSend()
            If imagesToSend.Any Then
                If CheckboxSendAsSinglePdf.Checked Then
                    ' The copy lets the original list be cleared while the combine reads from its
                    ' own list.
                    Dim imagesToSendCopy As New List(Of BrateNo.Common.POCO.DocumentImage)
                    imagesToSendCopy.AddRange(imagesToSend)
                    imagesToSend.Clear()
                    imagesToSend = _CombineImagesPerDocument(imagesToSendCopy)
                Else
                    _GetRedactedTiffImages(imagesToSend)
                End If
                ' Determine how to group the images together so as to accommodate maximum email size.
                _GroupImages(imagesToSend)

                ' Send the email!!!!
                Dim result As Boolean = _SendMessage(messageInfo)
                ' Indicate success.
                e.Result = result
            Else
                MessageBox.Show("No images were found. Please verify your resource path and that the images exist on disk.", "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If


    End Sub
    ''' <summary>
    ''' Shows the status text passed with ReportProgress; the percentage is not used.
    ''' </summary>
    Private Sub _sendEmailWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles _sendEmailWorker.ProgressChanged
        Me.StatusLabel.Text = e.UserState.ToString
    End Sub
    ''' <summary>
    ''' Success needs both no exception and a True result; only then is history saved and the form
    ''' closed. Otherwise the controls come back for another try.
    ''' </summary>
    Private Sub _sendEmailWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _sendEmailWorker.RunWorkerCompleted
        If e.Error Is Nothing AndAlso CType(e.Result, Boolean) Then
            'close
            _UpdateUserEmailAddressList()
            _SaveFormSettings()
            Me.Close()
        Else
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Enable controls, hide progress label.
            _SetControlState(True)
            Me.Cursor = Cursors.Default
            Me.ProgressBarSendProgress.Visible = False
            Me.StatusLabel.Visible = False
            Application.DoEvents()
        End If

    End Sub
    ''' <summary>
    ''' Inputs are locked and the worker started only after validation passes; text is captured and
    ''' trimmed here, so the worker never reads the text boxes.
    ''' </summary>
    Private Sub ButtonSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        If _Validate() Then
            ' set cursor to wait
            ' Disable button, enable progress label.
            Me.Cursor = Cursors.WaitCursor
            _SetControlState(False)
            Me.ProgressBarSendProgress.Visible = True
            Me.StatusLabel.Text = "Preparing message..."
            Me.StatusLabel.Visible = True

            Dim args As New BrateNo.Common.Email.MessageInfo
            With args
                .BCCRecipientsString = Me.TextBoxBCCRecipients.Text.Trim
                .Body = Me.TextBoxBody.Text.Trim
                .CCRecipientsString = Me.TextBoxCCRecipients.Text.Trim
                .FromAddress = _initializationInfo.EmailFromAddress
                .FromName = _initializationInfo.EmailFromName
                .Subject = Me.TextBoxSubject.Text.Trim
                .ToRecipientsString = Me.TextBoxTo.Text.Trim
            End With

            ' Read on the UI thread before the worker starts, because _GroupImages uses it later
            ' on the worker.
            _maxMessageSize = CInt(_ComboBoxMaxMessageSize.SelectedValue)
            _sendEmailWorker.RunWorkerAsync(args)
        End If

    End Sub
    ''' <summary>
    ''' Pairs with the AddHandler calls in the constructor.
    ''' </summary>
    Private Sub EmailSearchResultsImagesForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        RemoveHandler _formLoadingWorker.DoWork, AddressOf _GetFormInitializationInfo
        RemoveHandler _formLoadingWorker.RunWorkerCompleted, AddressOf _InitializeForm
    End Sub
    ''' <summary>
    ''' Typing a range selects the page-range option; clearing the box falls back to All pages.
    ''' </summary>
    Private Sub PageRangeTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles PageRangeTextBox.TextChanged
        If Not String.IsNullOrWhiteSpace(Me.PageRangeTextBox.Text) Then
            Me.RadioButtonPageRange.Checked = True
        Else
            Me.RadioButtonAllPages.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Leaving the page-range option clears the box, which in turn raises TextChanged above and
    ''' checks All pages.
    ''' </summary>
    Private Sub RadioButtonPageRange_CheckedChanged(sender As Object, e As System.EventArgs) Handles RadioButtonPageRange.CheckedChanged
        If Not Me.RadioButtonPageRange.Checked Then
            Me.PageRangeTextBox.Text = ""
        End If
    End Sub
#End Region

#Region " Private Member variables to hold User Email Addresses "
    ''' <summary>
    ''' Recipient history for the current user, loaded on the loading worker and reloaded after each
    ''' lookup; it feeds the Values of the three recipient boxes.
    ''' </summary>
    Private _userEmailAddresses As List(Of BrateNo.Common.POCO.EmailAddress)
#End Region


End Class
End Namespace
