' Lets the user email the images of a set of search-result documents, either as one redacted PDF
' per document or as one annotated TIFF per page. The constructor starts a background load of mail
' server settings and defaults, and _InitializeForm fills the controls once that load completes.
' Send validates the input and fixes the page filter, then hands a MessageInfo to a second worker.
' That worker fetches the images, converts them, splits them into size-limited groups in
' _imageGroups, and sends one email per group through the shared SmtpClient. After a fully
' successful send the form saves its option state per user and closes.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.IO
Imports System.Linq
Imports System.Net.Mail
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.WinControls
Imports BrateNo.Forms.Core
Imports BrateNo.Forms.MiscellaneousDialogs
Imports BrateNo.Common.Core
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Email
Imports BrateNo.Common.Email.InitializationInfo
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNoSecUtil
Imports BrateNo.Services
Namespace BrateNo.Forms.Documents
Public Class EmailSearchResultsImagesForm
    Inherits BrateNoFormBase

    ''' <summary>
    ''' Runs _GetFormInitializationInfo off the UI thread. Its completion handler _InitializeForm
    ''' then applies the loaded settings to the controls.
    ''' </summary>
    Private ReadOnly _formLoadingWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' One client serves every group message and every confirmation. _SendMessage sets its host,
    ''' port, credentials and SSL before each batch.
    ''' </summary>
    Private ReadOnly _smtpClient As New SmtpClient
    ''' <summary>
    ''' Declared WithEvents so that the DoWork, ProgressChanged and RunWorkerCompleted handlers
    ''' below can be attached with Handles clauses.
    ''' </summary>
    Private WithEvents _sendEmailWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Each inner list becomes exactly one email. _GroupImages rebuilds it before every send, and
    ''' _SendMessage reads it.
    ''' </summary>
    Private _imageGroups As List(Of List(Of DocumentImage))
    Private _initializationInfo As EmailSearchResultImagesInitializationInfo
    ''' <summary>
    ''' Size limit in KB taken from the combo box values, for example 5120 for the 5 MB option.
    ''' _GroupImages compares byte totals divided by 1024 against it.
    ''' </summary>
    Private _maxMessageSize As Integer
    ''' <summary>
    ''' Nothing means all pages. Otherwise it holds the page numbers parsed by
    ''' _SetAndValidateImageRange, and _GetImagesToSend passes it on as the page filter.
    ''' </summary>
    Private _pagesToInclude As List(Of Integer)

    ''' <summary>
    ''' Key passed to Security.Decrypt to recover the stored SMTP password in _SendMessage.
    ''' </summary>
    Private Const SECURITY_DECRYPT_PASSWORD As String = "<decryption-key>"

    ''' <summary>
    ''' The caller's info carries the document ids and option flags. The background load replaces
    ''' the rest of it with the server-side settings.
    ''' </summary>
    Public Sub New(ByVal initializationInfo As EmailSearchResultImagesInitializationInfo)
        InitializeComponent()
        _initializationInfo = initializationInfo
        AddHandler _formLoadingWorker.DoWork, AddressOf _GetFormInitializationInfo
        AddHandler _formLoadingWorker.RunWorkerCompleted, AddressOf _InitializeForm
        _formLoadingWorker.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Collapses consecutive page entries that share a DocumentId into one entry whose PDFImage
    ''' comes from CombineImagesAndGetRedactedPDF over all of those pages' paths. For example, ids
    ''' 7, 7, 9 give two entries: document 7 built from two paths and document 9 from one. Only runs
    ''' of the same id are merged, so the caller's sort by DocumentId matters.
    ''' </summary>
    Private Function _CombineImagesPerDocument(ByVal imagesToSendCopy As List(Of DocumentImage)) As List(Of DocumentImage)
        Dim copiedDocument As New DocumentImage
        Dim currentDocumentId As Integer
        Dim imagePaths As New List(Of String)
        Dim returnList As New List(Of DocumentImage)
        For Each item In imagesToSendCopy
            If item.DocumentId <> currentDocumentId Then
                ' On the first item imagePaths is still empty, so nothing is flushed. Later
                ' changes of id flush the finished document before starting the next one.
                If imagePaths.Any() AndAlso copiedDocument.PDFImage IsNot Nothing Then
                    copiedDocument.PDFImage = CombineImagesAndGetRedactedPDF(imagePaths)
                    returnList.Add(copiedDocument)
                    imagePaths.Clear()
                End If
                copiedDocument = New DocumentImage
                currentDocumentId = item.DocumentId
                copiedDocument.DocumentId = item.DocumentId
                copiedDocument.DocumentNumber = item.DocumentNumber
                copiedDocument.ImagePath = item.ImagePath
                copiedDocument.OriginalFileBytes = item.OriginalFileBytes
                ' Gives the new entry a non-Nothing PDFImage, so the check above lets the document
                ' be flushed when the id changes.
                copiedDocument.PDFImage = New MemoryStream()
            End If
            imagePaths.Add(item.ImagePath)
        Next
        ' The last document is never followed by an id change, so it is flushed here after the
        ' loop.
        copiedDocument.PDFImage = CombineImagesAndGetRedactedPDF(imagePaths)
        returnList.Add(copiedDocument)
        Return returnList
    End Function
    ''' <summary>
    ''' For each page file on disk, burns its annotations into the image and saves the result as a
    ''' TIFF into TiffImageStream. Pages whose file is missing keep TiffImageStream as Nothing, and
    ''' _SendMessage then attaches nothing for them. One viewer is reused for all pages and disposed
    ''' at the end.
    ''' </summary>
    Private Sub _GetRedactedTiffImages(ByVal imagesToSend As List(Of DocumentImage))
        Dim annotateViewer As New AnnotateViewer
        Dim encoder As New TiffEncoder(CType(2, TiffCompression), False)
        For Each image In imagesToSend
            If File.Exists(image.ImagePath) Then
                image.TiffImageStream = New MemoryStream()
                annotateViewer.Open(image.ImagePath, 0, True)
                annotateViewer.Burn()
                annotateViewer.Save(image.TiffImageStream, encoder)
                ' Rewinds the stream so the Attachment built from it in _SendMessage reads from
                ' the start.
                image.TiffImageStream.Position = 0

                ' Clears the loaded image so the next Open starts from an empty viewer.
                annotateViewer.Images.Clear()
            End If
        Next
        annotateViewer.Dispose()
    End Sub
    ''' <summary>
    ''' Runs on the loading worker. It replaces _initializationInfo with the user's server-side
    ''' email settings, and copies across the document ids and option flags that only the
    ''' constructor argument supplies.
    ''' </summary>
    Private Sub _GetFormInitializationInfo(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim emailService As New EmailService(SqlConnectionString)
        Dim returnInfo As EmailSearchResultImagesInitializationInfo
        returnInfo = emailService.GetEmailSearchResultsFormInitializationInfo(CurrentUser.UserID)
        returnInfo.AllDocumentIds = _initializationInfo.AllDocumentIds
        returnInfo.AllowAllDocumentsOption = _initializationInfo.AllowAllDocumentsOption
        returnInfo.AllowSelectedDocumentsOption = _initializationInfo.AllowSelectedDocumentsOption
        returnInfo.SelectedDocumentIds = _initializationInfo.SelectedDocumentIds
        returnInfo.SupportSplitting = _initializationInfo.SupportSplitting
        _initializationInfo = returnInfo
    End Sub
    ''' <summary>
    ''' Picks the document id list matching the checked source radio button. It sorts the ids
    ''' ascending, applies the page filter from _SetAndValidateImageRange and excludes private
    ''' images. _Validate must run first so that _pagesToInclude is current.
    ''' </summary>
    Private Function _GetImagesToSend() As List(Of DocumentImage)
        Dim documentIds As List(Of Integer)
        Dim documentService As New DocumentService(SqlConnectionString)
        Dim getImagesCriteria As GetDocumentImagesCriteria
        If RadioButtonSendFromAllDocuments.Checked Then
            documentIds = _initializationInfo.AllDocumentIds
        ElseIf RadioButtonSendFromSelectedDocuments.Checked Then
            documentIds = _initializationInfo.SelectedDocumentIds
        End If
        getImagesCriteria = New GetDocumentImagesCriteria
        getImagesCriteria.DocumentIds = documentIds.OrderBy(Function(documentId) documentId).ToList()
        getImagesCriteria.PageFilter = _pagesToInclude
        getImagesCriteria.IncludePrivateImages = False
        Return documentService.GetDocumentImagesForDocuments(getImagesCriteria)
    End Function
    ''' <summary>
    ''' When splitting is supported, fills groups in order until adding the next document would push
    ''' the running byte total over _maxMessageSize KB, then starts a new group. A document is
    ''' always added to a group that is still empty, so a single oversized document gets a group of
    ''' its own. Without splitting, every image goes into one group.
    ''' </summary>
    Private Sub _GroupImages(ByVal imagesToSend As List(Of DocumentImage))
        Dim currentGroupSize As Integer = 0
        Dim currentImageGroup As New List(Of DocumentImage)
        If _initializationInfo.SupportSplitting Then
            If _imageGroups Is Nothing Then
                _imageGroups = New List(Of List(Of DocumentImage))
            Else
                _imageGroups.Clear()
            End If
            For Each document In imagesToSend
                If CheckboxSendAsSinglePdf.Checked Then
                    ' Example with the 5 MB option (5120 KB): a group holding 4,000,000 bytes plus
                    ' a 2,000,000-byte PDF gives 6,000,000 / 1024 ≈ 5859 > 5120. The current group
                    ' is closed and the PDF starts the next one.
                    If currentGroupSize > 0 AndAlso (currentGroupSize + document.PDFImage.Length) / 1024 > _maxMessageSize Then
                        _imageGroups.Add(currentImageGroup)
                        currentGroupSize = 0
                        currentImageGroup = New List(Of DocumentImage)
                    End If
                    currentImageGroup.Add(document)
                    currentGroupSize += document.PDFImage.Length
                Else
                    ' In TIFF mode the size estimate uses the document's OriginalFileBytes, not
                    ' the length of the generated TIFF stream.
                    If currentGroupSize > 0 AndAlso (currentGroupSize + document.OriginalFileBytes) / 1024 > _maxMessageSize Then
                        _imageGroups.Add(currentImageGroup)
                        currentGroupSize = 0
                        currentImageGroup = New List(Of DocumentImage)
                    End If
                    currentImageGroup.Add(document)
                    currentGroupSize += document.OriginalFileBytes
                End If
            Next
            ' Adds the final, still-open group after the loop.
            _imageGroups.Add(currentImageGroup)
        Else
            If _imageGroups Is Nothing Then
                _imageGroups = New List(Of List(Of DocumentImage))
            Else
                _imageGroups.Clear()
            End If
            _imageGroups.Add(imagesToSend)
        End If
    End Sub
    ''' <summary>
    ''' Splits a semicolon-separated list, drops empty pieces and anything EmailService rejects
    ''' after trimming, and returns the trimmed survivors. Invalid entries are skipped silently
    ''' here. _Validate is where the user is warned about them.
    ''' </summary>
    Private Function _GetValidEmailAddresses(ByRef unparsedAddresses As String) As List(Of String)
        Dim emailService As New EmailService(SqlConnectionString)
        Return unparsedAddresses.Split(";"c).Where(Function(address) address.Length > 0 AndAlso emailService.IsEmailAddressValid(address.Trim())).Select(Function(address) address.Trim()).ToList()
    End Function
    ''' <summary>
    ''' Completion handler for the loading worker, run on the UI thread. If the load failed, it
    ''' shows the error and disables Send, leaving the rest of the form unset.
    ''' </summary>
    Private Sub _InitializeForm(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ButtonSend.Enabled = False
            Return
        End If
        RadioButtonSendFromAllDocuments.Enabled = _initializationInfo.AllowAllDocumentsOption
        RadioButtonSendFromSelectedDocuments.Enabled = _initializationInfo.AllowSelectedDocumentsOption
        ' All documents becomes the checked source only when the selected-documents option is
        ' unavailable.
        RadioButtonSendFromAllDocuments.Checked = Not RadioButtonSendFromSelectedDocuments.Enabled
        MailOptionsGroupBox.Visible = _initializationInfo.SupportSplitting
        If _initializationInfo.SupportSplitting Then
            Dim testList As New List(Of StandardComboBoxItem)
            ' Values are in KB, so 10 MB is stored as 10240. That unit is what _GroupImages
            ' expects once ButtonSend_Click copies the value into _maxMessageSize.
            testList.Add(New StandardComboBoxItem(10 * 1024, "10 MB"))
            testList.Add(New StandardComboBoxItem(5 * 1024, "5 MB (Recommended)"))
            testList.Add(New StandardComboBoxItem(1 * 1024, "1 MB"))
            testList.Add(New StandardComboBoxItem(500, "500 KB"))
            ComboBoxMaxMessageSize.DataSource = testList
            ComboBoxMaxMessageSize.DisplayMember = "DisplayText"
            ComboBoxMaxMessageSize.ValueMember = "Value"
            ' Index 1 selects the 5 MB entry by default. Saved form state applied below can
            ' override it.
            ComboBoxMaxMessageSize.SelectedIndex = 1
        Else
            ' With the options group hidden, the source group moves up into its place.
            GroupBoxSendImagesFrom.Location = MailOptionsGroupBox.Location
        End If
        ' Registers the same two controls, in the same order, as _SaveFormSettings, so a saved
        ' state string maps back onto them.
        Dim controlSerialization = New ControlStateSerialization()
        controlSerialization.AddControl(ComboBoxMaxMessageSize)
        controlSerialization.AddControl(CheckboxSendAsSinglePdf)
        If Not String.IsNullOrWhiteSpace(_initializationInfo.FormState) Then
            controlSerialization.SetState(_initializationInfo.FormState)
        End If
        TextBoxSubject.Text = _initializationInfo.DefaultEmailSubject
        TextBoxBody.Text = _initializationInfo.DefaultEmailBody
        _sendEmailWorker.WorkerReportsProgress = True
        _sendEmailWorker.WorkerSupportsCancellation = True
    End Sub
    ''' <summary>
    ''' Stores the size limit and single-PDF choice per user under a fixed option key. It is called
    ''' only after a fully successful send.
    ''' </summary>
    Private Sub _SaveFormSettings()
        Dim controlSerialization = New ControlStateSerialization()
        controlSerialization.AddControl(ComboBoxMaxMessageSize)
        controlSerialization.AddControl(CheckboxSendAsSinglePdf)
        AppOptions.SetOptionByUser("email_document_search_results_form_state", CurrentUser.UserID, controlSerialization.GetState(), Nothing)
    End Sub
    ''' <summary>
    ''' Shows the address lookup dialog. On OK it puts the chosen address into an empty box, or
    ''' appends it after "; " so the box stays a semicolon-separated list.
    ''' </summary>
    Private Sub _SelectAndPopulateEmailAddresses(ByVal targetTextBox As TextBox)
        Dim emailLookupForm As New frmEmailLookup()
        If emailLookupForm.ShowDialog(Me) = DialogResult.OK Then
            If targetTextBox.Text.Trim().Length = 0 Then
                targetTextBox.Text = emailLookupForm.SelectedAddress
            Else
                targetTextBox.Text &= "; " & emailLookupForm.SelectedAddress
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends one message per entry in _imageGroups. Multi-group messages get a subject prefix such
    ''' as "[2 of 3] Subject". A failed send shows an error and makes the result False, but the
    ''' remaining groups are still attempted.
    ''' </summary>
    Private Function _SendMessage(ByVal messageInfo As MessageInfo) As Boolean
        Dim keepGoing As Boolean = True
        Dim security As New Security
        Dim currentImageGroupIndex As Integer = 1
        _smtpClient.Host = _initializationInfo.EmailServer
        _smtpClient.Port = _initializationInfo.EmailPort
        ' Credentials are set only when the settings require authorization. The stored password is
        ' decrypted with the form's key first.
        If _initializationInfo.EmailRequiresAuthorization Then
            _smtpClient.UseDefaultCredentials = False
            Dim decryptedPassword As String = security.Decrypt(_initializationInfo.EmailPassword, SECURITY_DECRYPT_PASSWORD)
            _smtpClient.Credentials = New Net.NetworkCredential(_initializationInfo.EmailUsername, decryptedPassword)
        End If
        _smtpClient.EnableSsl = _initializationInfo.EmailUsingSSL
        ' A failure in _SendConfirmation is reported on its own, so the message still counts as
        ' sent.
        For Each imageGroup In _imageGroups
            Dim mailMessage As New MailMessage
            If _imageGroups.Count() > 1 Then
                mailMessage.Subject = "[" & currentImageGroupIndex & " of " & _imageGroups.Count.ToString() & "] " & messageInfo.Subject
                ' Progress text is shown by _sendEmailWorker_ProgressChanged. The percentage is
                ' fixed at 50.
                _sendEmailWorker.ReportProgress(50, ("Sending message " & currentImageGroupIndex & " of " & _imageGroups.Count() & "..."))
            Else
                mailMessage.Subject = messageInfo.Subject
                _sendEmailWorker.ReportProgress(50, "Sending message...")
            End If
            ' Recipients are re-parsed for every group so each MailMessage gets its own To, CC and
            ' BCC lists.
            For Each address In _GetValidEmailAddresses(messageInfo.ToRecipientsString)
                mailMessage.To.Add(address)
            Next
            For Each address In _GetValidEmailAddresses(messageInfo.CCRecipientsString)
                mailMessage.CC.Add(address)
            Next
            For Each address In _GetValidEmailAddresses(messageInfo.BCCRecipientsString)
                mailMessage.Bcc.Add(address)
            Next
            mailMessage.From = New MailAddress(messageInfo.FromAddress, messageInfo.FromName)
            mailMessage.Body = messageInfo.Body
            For Each image In imageGroup
                Dim attachmentName As String
                ' In PDF mode each entry is a whole document, named like "1234_Images.pdf". In
                ' TIFF mode each entry is a page.
                If CheckboxSendAsSinglePdf.Checked Then
                    attachmentName = String.Format("{0}_Images.pdf", image.DocumentNumber)
                    mailMessage.Attachments.Add(New Attachment(image.PDFImage, attachmentName))
                ElseIf image.TiffImageStream IsNot Nothing Then
                    ' The "0000.##" format pads the page number, so page 7 of document 1234
                    ' becomes "1234-0007.tif".
                    attachmentName = String.Format("{0}-{1}.tif", image.DocumentNumber, image.PageNumber.ToString("0000.##"))
                    mailMessage.Attachments.Add(New Attachment(image.TiffImageStream, attachmentName))
                End If
            Next
            ' The disclaimer follows three line breaks after the body and is added before sending,
            ' so any confirmation also quotes it.
            If _initializationInfo.EmailsIncludeDisclaimer Then
                mailMessage.Body &= Environment.NewLine & Environment.NewLine & Environment.NewLine & _initializationInfo.EmailDisclaimer
            End If
            ' A server refusal whose exception text contains "Exceeded storage allocation." gets a
            ' specific hint about unchecking the single-PDF option. Any other failure shows the
            ' raw exception message.
            Try
                _smtpClient.Send(mailMessage)
                If _initializationInfo.SendEmailConfirmations Then
                    Try
                        _SendConfirmation(mailMessage)
                    Catch confirmationEx As Exception
                        MessageBox.Show(confirmationEx.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Catch ex As SmtpException When ex.ToString().Contains("Exceeded storage allocation.")
                MessageBox.Show("The attachment (or one of the attachments) has been rejected by your mail server as being too large. Try unchecking the send all images from each document as single pdf checkbox to allow the attachment to be split.",
                                "Send Email", MessageBoxButtons.OK, MessageBoxIcon.Error)
                keepGoing = False
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
                keepGoing = False
            End Try
            currentImageGroupIndex += 1
        Next
        Return keepGoing
    End Function
    ''' <summary>
    ''' Emails the sender a summary of a message just sent: its subject, the date and time, every
    ''' To, CC and BCC address, each attachment with an approximate size, and the full body text. It
    ''' is sent through the same configured SmtpClient.
    ''' </summary>
    Private Sub _SendConfirmation(ByVal mailMessage As MailMessage)
        Dim messageRecipients As String
        Dim attachmentText As String
        Dim confirmationMessage As New MailMessage
        confirmationMessage.Subject = "MelriBex Email Confirmation"
        confirmationMessage.Body = "An email message with the subject """ & mailMessage.Subject & """ was sent from BrateNo on " & Now.ToShortDateString() & " at " & Now.ToShortTimeString() & "."
        confirmationMessage.To.Add(mailMessage.From.Address)
        confirmationMessage.From = mailMessage.From
        messageRecipients = Environment.NewLine & Environment.NewLine & "The message went to the following recipient(s):"
        For Each toAddress In mailMessage.To
            messageRecipients &= Environment.NewLine & "    " & toAddress.Address
        Next
        ' Each heading is added only when its list is non-empty. The loops that follow simply do
        ' nothing for empty lists.
        If mailMessage.CC.Count > 0 Then
            messageRecipients &= Environment.NewLine & "With Courtesy Copies sent to:"
        End If
        For Each ccAddress In mailMessage.CC
            messageRecipients &= Environment.NewLine & "    " & ccAddress.Address
        Next
        If mailMessage.Bcc.Count > 0 Then
            messageRecipients &= Environment.NewLine & "With Blind Courtesy Copies sent to:"
        End If
        For Each bccAddress In mailMessage.Bcc
            messageRecipients &= Environment.NewLine & "    " & bccAddress.Address
        Next
        confirmationMessage.Body &= messageRecipients
        attachmentText = String.Empty
        For Each attachment In mailMessage.Attachments
            ' The attachments heading is added once, before the first attachment, so no heading
            ' appears when there are none.
            If String.IsNullOrWhiteSpace(attachmentText) Then
                attachmentText = Environment.NewLine & Environment.NewLine & "With the following attachment(s):"
            End If
            ' Size is CInt(bytes / 1024) + 1. For 2,500 bytes, 2.44 rounds to 2, giving "3 KB".
            attachmentText &= Environment.NewLine & "    " & attachment.Name & "  (" & CInt(attachment.ContentStream.Length / 1024) + 1 & " KB)"
        Next

        confirmationMessage.Body &= attachmentText & Environment.NewLine & Environment.NewLine & "The message included the following text:" & Environment.NewLine & """" & mailMessage.Body & """"
        _smtpClient.Send(confirmationMessage)
    End Sub
    ''' <summary>
    ''' Enables or disables all input controls together. Send disables them while the worker runs,
    ''' and a failed or incomplete send re-enables them.
    ''' </summary>
    Private Sub _SetControlState(ByVal isEnabled As Boolean)
        TextBoxTo.Enabled = isEnabled
        TextBoxSubject.Enabled = isEnabled
        TextBoxBody.Enabled = isEnabled
        ButtonSelectToAddresses.Enabled = isEnabled
        ButtonSend.Enabled = isEnabled
        ButtonCancel.Enabled = isEnabled
        TextBoxCCRecipients.Enabled = isEnabled
        ButtonSelectCCAddresses.Enabled = isEnabled
        TextBoxBCCRecipients.Enabled = isEnabled
        ButtonSelectBCCAddresses.Enabled = isEnabled
        MailOptionsGroupBox.Enabled = isEnabled
        ImageRangeGroupBox.Enabled = isEnabled
        GroupBoxSendImagesFrom.Enabled = isEnabled
    End Sub
    ''' <summary>
    ''' Sets _pagesToInclude from the page controls and returns False on bad input. For "1-3,7" it
    ''' yields 1, 2, 3, 7. A reversed range such as "5-2" adds no pages, because the For loop does
    ''' not run. Callers depend on the side effect: _GetImagesToSend reads the list this leaves
    ''' behind.
    ''' </summary>
    Private Function _SetAndValidateImageRange() As Boolean
        Dim returnValue As Boolean = True
        If RadioButtonAllPages.Checked Then
            _pagesToInclude = Nothing
            returnValue = True
        ElseIf RadioButtonPageRange.Checked Then
            Try
                If _pagesToInclude Is Nothing Then
                    _pagesToInclude = New List(Of Integer)
                Else
                    _pagesToInclude.Clear()
                End If
                ' Removing spaces rewrites the text box, which raises TextChanged. Because the
                ' text is still non-empty, the range option stays checked.
                PageRangeTextBox.Text = PageRangeTextBox.Text.Replace(" ", "")
                Dim range() As String = Split(PageRangeTextBox.Text, ",")
                For Each subRange In range
                    If subRange.Contains("-") Then
                        Dim rangeEnds() As String = subRange.Split("-"c)
                        ' Rejects "1-2-3" and pieces with an empty end, such as "-3", where Split
                        ' yields an empty first element that IsNumeric rejects.
                        If rangeEnds.Length <> 2 OrElse rangeEnds.Any(Function(value) Not IsNumeric(value)) Then
                            PageRangeTextBox.SelectAll()
                            returnValue = False
                            _pagesToInclude.Clear()
                            Exit For
                        Else
                            Dim startPage As Integer = CInt(rangeEnds(0))
                            Dim endPage As Integer = CInt(rangeEnds(1))
                            For i As Integer = startPage To endPage
                                _pagesToInclude.Add(i)
                            Next
                        End If
                    Else
                        If IsNumeric(subRange) Then
                            _pagesToInclude.Add(CInt(Val(subRange)))
                        Else
                            returnValue = False
                            _pagesToInclude.Clear()
                            Exit For
                        End If
                    End If
                Next
            Catch ex As Exception
                PageRangeTextBox.SelectAll()
                returnValue = False
            End Try
        End If
        Return returnValue
    End Function
    ''' <summary>
    ''' Collects every problem into one list instead of stopping at the first: missing recipient,
    ''' missing from address, invalid To, CC or BCC addresses, and a bad page range. Problems are
    ''' shown in DisplayValidationResultsForm. The send proceeds if there were none, or if the user
    ''' answers that dialog with OK.
    ''' </summary>
    Private Function _Validate() As Boolean
        Dim emailService As New EmailService(SqlConnectionString)
        Dim keepGoing As Boolean = True
        Dim validationItems As New List(Of ValidationItem)
        Dim messages As String()
        Dim messageList As List(Of String)
        Dim ccRecipients As String()
        Dim ccList As List(Of String)
        Dim bccRecipients As String()
        Dim bccList As List(Of String)
        Dim validationForm As DisplayValidationResultsForm
        messages = TextBoxTo.Text.Split(";"c)
        messageList = New List(Of String)(messages)
        ccRecipients = TextBoxCCRecipients.Text.Split(";"c)
        ccList = New List(Of String)(ccRecipients)
        bccRecipients = TextBoxBCCRecipients.Text.Split(";"c)
        bccList = New List(Of String)(bccRecipients)
        If String.IsNullOrWhiteSpace(TextBoxTo.Text) Then
            validationItems.Add(New ValidationItem() With {.Message = "Please enter at least one recipient",
                                                           .Severity = ErrorSeverity.Standard})
        End If
        If String.IsNullOrWhiteSpace(_initializationInfo.EmailFromAddress) Then
            validationItems.Add(New ValidationItem() With {.Message = "There is no email from address setup in the email settings form.",
                                                           .Severity = ErrorSeverity.Standard})

        End If
        If emailService.AreAnyEmailAddressesInvalid(messageList.Where(Function(address) Not String.IsNullOrWhiteSpace(address)).ToList()) Then
            validationItems.Add(New ValidationItem() With {.Message = "One or more TO addresses are not valid.",
                                                           .Severity = ErrorSeverity.Standard})
        End If
        If emailService.AreAnyEmailAddressesInvalid(ccList.Where(Function(address) Not String.IsNullOrWhiteSpace(address)).ToList()) Then
            validationItems.Add(New ValidationItem() With {.Message = "One or more CC addresses are not valid.",
                                                          .Severity = ErrorSeverity.Standard})
        End If
        If emailService.AreAnyEmailAddressesInvalid(bccList.Where(Function(address) Not String.IsNullOrWhiteSpace(address)).ToList()) Then
            validationItems.Add(New ValidationItem() With {.Message = "One or more BCC addresses are not valid.",
                                                          .Severity = ErrorSeverity.Standard})
        End If
        ' Also refreshes _pagesToInclude, which the send worker reads later.
        If Not _SetAndValidateImageRange() Then
            validationItems.Add(New ValidationItem() With {.Message = "Invalid Image Range.",
                                                          .Severity = ErrorSeverity.Standard})
        End If
        If validationItems.Any Then
            validationForm = New DisplayValidationResultsForm(validationItems)
            If Not validationForm.ShowDialog(Me) = DialogResult.OK Then
                keepGoing = False
            End If
        End If
        Return keepGoing
    End Function
    Private Sub ButtonSelectBCCAddresses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectBCCAddresses.Click
        _SelectAndPopulateEmailAddresses(TextBoxBCCRecipients)
    End Sub
    Private Sub ButtonSelectCCAddresses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectCCAddresses.Click
        _SelectAndPopulateEmailAddresses(TextBoxCCRecipients)
    End Sub
    Private Sub ButtonSelectToAddresses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectToAddresses.Click
        _SelectAndPopulateEmailAddresses(TextBoxTo)
    End Sub
    ''' <summary>
    ''' Runs on the send worker. It fetches the images, then builds one redacted PDF per document or
    ''' one burned-in TIFF per page, groups them by size and sends. When no images are found,
    ''' e.Result stays unset. CBool of that in the completion handler is False, so the form is
    ''' re-enabled instead of closed.
    ''' </summary>
    Private Sub _sendEmailWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _sendEmailWorker.DoWork
        Dim sendSuccessful As Boolean
        Dim messageInfo As MessageInfo = TryCast(e.Argument, MessageInfo)
        If messageInfo IsNot Nothing Then
            Dim imagesToSend = _GetImagesToSend()
            If imagesToSend.Any() Then
                If CheckboxSendAsSinglePdf.Checked Then
                    ' Copies the fetched list before clearing it, so _CombineImagesPerDocument
                    ' iterates the copy and its result replaces the original.
                    Dim copiedList As New List(Of DocumentImage)
                    copiedList.AddRange(imagesToSend)
                    imagesToSend.Clear()
                    imagesToSend = _CombineImagesPerDocument(copiedList)
                Else
                    _GetRedactedTiffImages(imagesToSend)
                End If
                _GroupImages(imagesToSend)
                sendSuccessful = _SendMessage(messageInfo)
                e.Result = sendSuccessful
            Else
                MessageBox.Show("No images were found. Please verify your resource path and that the images exist on disk.", "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Displays the status text passed as UserState by ReportProgress in _SendMessage.
    ''' </summary>
    Private Sub _sendEmailWorker_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles _sendEmailWorker.ProgressChanged
        StatusLabel.Text = e.UserState.ToString()
    End Sub
    ''' <summary>
    ''' Runs on the UI thread after the send worker. It closes the form only when there was no
    ''' unhandled error and _SendMessage reported success. Otherwise it shows any error and restores
    ''' the controls and status display.
    ''' </summary>
    Private Sub _sendEmailWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _sendEmailWorker.RunWorkerCompleted
        ' Settings are saved only after a fully successful send.
        If e.Error Is Nothing AndAlso CBool(e.Result) Then
            _SaveFormSettings()
            Me.Close()
        Else
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message, "Email Images", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            _SetControlState(True)
            Me.Cursor = Cursors.Default
            ProgressBarSendProgress.Visible = False
            StatusLabel.Visible = False
            Application.DoEvents()
        End If
    End Sub
    ''' <summary>
    ''' Validation runs on the UI thread before anything starts. The message fields are trimmed and
    ''' captured into MessageInfo so the worker gets a snapshot of what the user entered.
    ''' </summary>
    Private Sub ButtonSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSend.Click
        If _Validate() Then
            Me.Cursor = Cursors.WaitCursor
            _SetControlState(False)
            ProgressBarSendProgress.Visible = True
            StatusLabel.Text = "Preparing message..."
            StatusLabel.Visible = True
            Dim messageInfo As New MessageInfo()
            With messageInfo
                .BCCRecipientsString = TextBoxBCCRecipients.Text.Trim()
                .Body = TextBoxBody.Text.Trim()
                .CCRecipientsString = TextBoxCCRecipients.Text.Trim()
                .FromAddress = _initializationInfo.EmailFromAddress
                .FromName = _initializationInfo.EmailFromName
                .Subject = TextBoxSubject.Text.Trim()
                .ToRecipientsString = TextBoxTo.Text.Trim()
            End With
            ' Captured here, before the worker starts, because _GroupImages reads it on the
            ' worker. Without splitting the combo has no data source, and _GroupImages does not
            ' consult the limit then.
            _maxMessageSize = CInt(_ComboBoxMaxMessageSize.SelectedValue)
            _sendEmailWorker.RunWorkerAsync(messageInfo)
        End If

    End Sub
    ''' <summary>
    ''' Detaches the handlers added in the constructor. The send worker's handlers are attached
    ''' through Handles clauses instead.
    ''' </summary>
    Private Sub EmailSearchResultsImagesForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler _formLoadingWorker.DoWork, AddressOf _GetFormInitializationInfo
        RemoveHandler _formLoadingWorker.RunWorkerCompleted, AddressOf _InitializeForm
    End Sub
    ''' <summary>
    ''' Keeps the radio buttons in step with the text: typing a range selects the range option, and
    ''' clearing the text falls back to all pages.
    ''' </summary>
    Private Sub PageRangeTextBox_TextChanged(sender As Object, e As EventArgs) Handles PageRangeTextBox.TextChanged
        If Not String.IsNullOrWhiteSpace(PageRangeTextBox.Text) Then
            RadioButtonPageRange.Checked = True
        Else
            RadioButtonAllPages.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Leaving the range option clears the text. That raises TextChanged, which checks All Pages,
    ''' so a stale range is never applied.
    ''' </summary>
    Private Sub RadioButtonPageRange_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPageRange.CheckedChanged
        If Not RadioButtonPageRange.Checked Then
            PageRangeTextBox.Text = ""
        End If
    End Sub
End Class
End Namespace
