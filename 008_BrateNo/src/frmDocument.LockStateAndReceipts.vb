' Enables or locks the document form's editing controls, handles image zoom and cancelling an
' edit, and creates and prints receipts for concealed license and business registration documents.
' SetControlLockState combines the requested lock, edit versus new-document mode and the current
' user's rights, then refreshes the sub-tabs. CreateReceipt takes the applicant's details from
' whichever tab is visible, saves a receipt holding one document item, and keeps the new receipt
' and document IDs and the return-to address on the form. It can then call PrintLimitedLabels,
' which checks the workstation printer options through _ValidatePrinterSettings before printing
' labels, the receipt and the business registration form via _RunFormReport.
Imports ActiveReports
Imports ERecordingModule
Imports BrateNo.Classes.ReportDesigner
Imports BrateNo.Automation.Receipts
Imports BrateNo.Forms.BusinessRegistrations
Imports BrateNo.Services.SharedServices

Namespace BrateNo
Partial Public Class frmDocument
    Inherits BratenoFormTemplate


#Region "Methods"

#Region "Security/Permissions"
    ''' <summary>
    ''' Here bLocked True disables or makes read-only nearly every editing control and False
    ''' re-enables them, subject to rights; state is always Not bLocked, so bLocked True gives state
    ''' False.
    ''' </summary>
    Sub SetControlLockState(ByVal bLocked As Boolean)

        mLocked = bLocked

        Dim state As Boolean

        If bLocked Then
            state = False
        Else
            state = True
        End If


        ' For an existing document a right can only allow a control to follow state; without the
        ' right the control is forced off, and when locked it is off either way.
        If bEditMode Then

            If modMain.CurrentUser.HasRights("doc_mod_inst") Then
                cboInstrument.Enabled = state
                btnMoreInstruments.Enabled = state
            Else
                cboInstrument.Enabled = False
                btnMoreInstruments.Enabled = False
            End If

            If modMain.CurrentUser.HasRights("mod_val_date") Then
                ValidatedDatePicker.Enabled = state
            Else
                ' Without mod_val_date a date already filled in is frozen, while an empty picker
                ' still follows state so the date can be entered once; the returned date below
                ' follows the same rule.
                If ValidatedDatePicker.Text <> "" Then
                    ValidatedDatePicker.Enabled = False
                Else
                    ValidatedDatePicker.Enabled = state
                End If
            End If

            If modMain.CurrentUser.HasRights("mod_ret_date") Then
                ReturnedDatePicker.Enabled = state
            Else
                If ReturnedDatePicker.Text <> "" Then
                    ReturnedDatePicker.Enabled = False
                Else
                    ReturnedDatePicker.Enabled = state
                End If
            End If

            If modMain.CurrentUser.HasRights("doc_mod_num") Then
                txtDocID.Enabled = state
            Else
                txtDocID.Enabled = False
            End If

        End If

        ' A new document has no rights checks here; the document number box is off whenever
        ' UseAutoDocNumber returns True, even when unlocked.
        If Not bEditMode Then
            cboInstrument.Enabled = state
            btnMoreInstruments.Enabled = state
            ValidatedDatePicker.Enabled = state
            ReturnedDatePicker.Enabled = state
            If UseAutoDocNumber() Then
                txtDocID.Enabled = False
            Else
                txtDocID.Enabled = state
            End If
        End If


        txtPages.Enabled = state
        ' The classes box is read-only no matter what the lock state is.
        txtClasses.ReadOnly = True
        txtConsideration.Enabled = state
        MortgageAmountTextBox.Enabled = state
        ExpiratationDatePicker.Enabled = state
        txtDescription.Enabled = state
        ' And does not short-circuit, so HasRights is always called; the box is enabled only with
        ' the right and while unlocked.
        txtFileNumber.Enabled = modMain.CurrentUser.HasRights("doc_mod_filenum") And state
        txtNotes.ReadOnly = Not state
        TextBoxInternalNotes.ReadOnly = Not state
        ' Record time and date open with their right or in BackIndexMode, and in both cases only
        ' while unlocked.
        txtRecordTime.Enabled = (modMain.CurrentUser.HasRights("mod_rec_time") Or BackIndexMode) And state
        RecordDatePicker.Enabled = (modMain.CurrentUser.HasRights("mod_rec_date") Or BackIndexMode) And state
        txtBook.Enabled = state
        BirthBookTextBox.Enabled = state
        DeathBookTextBox.Enabled = state
        txtPage.Enabled = state
        BirthPageTextBox.Enabled = state
        DeathPageTextBox.Enabled = state
        VolCertTextBox.Enabled = state
        BirthVolCertTextBox.Enabled = state
        DeathVolCertTextBox.Enabled = state
        DocumentDatePicker.Enabled = state
        btnMoreClasses.Enabled = state
        FocusCatcherTextBox.Enabled = state
        pleGrantors.Enabled = state
        pleGrantees.Enabled = state
        btnMoveImageDown.Enabled = state
        btnMoveImageUp.Enabled = state
        txtReceivedFrom.Enabled = state
        btnEditReturnTo.Enabled = state
        ReturnLabelsBatchCheckBox.Enabled = state


        'Disable linkViewReceipt if they don't have the rec_access permission.
        If Not modMain.CurrentUser.HasRights("rec_access") Then
            ' This method only ever turns the link off and never turns it back on, so it stays
            ' disabled for users lacking rec_access.
            linkViewReceipt.Enabled = False
        End If

        btnRelatedNew.Enabled = state
        btnRelatedDelete.Enabled = state
        btnRelatedEdit.Enabled = state
        btnRelatedMoveUp.Enabled = state
        btnRelatedMoveDown.Enabled = state

        gvFields.OptionsBehavior.Editable = state

        txtAssessorFrom.Enabled = state
        btnAddAssessor.Enabled = state
        btnEditAssessor.Enabled = state
        ' Deleting an assessor also needs a selected row, so with nothing selected the button
        ' stays off even when unlocked.
        If lvwAssessors.SelectedItems.Count > 0 Then
            btnDeleteAssessor.Enabled = state
        Else
            btnDeleteAssessor.Enabled = False
        End If

        linkSelectAllAssessors.Enabled = state
        linkSelectNoneAssessors.Enabled = state

        txtCollateralYear.Enabled = state
        txtCollateralMake.Enabled = state
        txtCollateralVIN.Enabled = state
        txtCollateralNotes.Enabled = state
        btnAddCollateral.Enabled = state
        btnDeleteCollateral.Enabled = state
        linkSelectAllCollateral.Enabled = state
        linkClearCollateral.Enabled = state


        ' Locking always turns Edit off; unlocking turns it on only when exactly one collateral
        ' row is selected, and otherwise leaves the button as it was.
        If Not state Or lvwCollateral.SelectedItems.Count = 1 Then
            btnEditCollateral.Enabled = state
        End If


        TextBoxBirthSuffix.Enabled = state
        BirthFirstNameTextBox.Enabled = state
        BirthMiddleNameTextBox.Enabled = state
        BirthLastNameTextBox.Enabled = state
        BirthDatePicker.Enabled = state
        BirthCityTextBox.Enabled = state
        BirthCountyTextBox.Enabled = state
        BirthMothersNameTextBox.Enabled = state
        BirthFathersNameTextBox.Enabled = state
        BirthMaleRadioButton.Enabled = state
        BirthFemaleRadioButton.Enabled = state
        BirthNotesTextBox.ReadOnly = Not state
        ' When locked the birth copy buttons are off; when unlocked they take the value of
        ' CanOverrideBirthCopies.
        BirthCopyVoidButton.Enabled = If(Not state, False, CanOverrideBirthCopies)
        BirthCopyAddButton.Enabled = If(Not state, False, CanOverrideBirthCopies)
        BirthCopyEditButton.Enabled = If(Not state, False, CanOverrideBirthCopies)
        TextBoxDeathSuffix.Enabled = state
        DeathFirstNameTextBox.Enabled = state
        DeathLastNameTextBox.Enabled = state
        DeathMiddleNameTextBox.Enabled = state
        DeathBirthDatePicker.Enabled = state
        DeathDeathDatePicker.Enabled = state
        DeathSSNTextBox.Enabled = state
        DeathMothersNameTextBox.Enabled = state
        DeathFathersNameTextBox.Enabled = state
        DeathMaleRadioButton.Enabled = state
        DeathFemaleRadioButton.Enabled = state
        DeathReturnEditButton.Enabled = state
        DeathNotesTextBox.ReadOnly = Not state
        DeathPlaceOfDeathTextBox.Enabled = state
        DeathCemeteryTextBox.Enabled = state
        DeathPlotTextBox.Enabled = state
        DeathInformantTextBox.Enabled = state

        ' The legal and related sections refresh their own edit status after the shared controls
        ' are set; the license and business tabs are updated only while their page is visible.
        UpdateLegalEditStatus()
        UpdateRelatedEditStatus()
        If tabConcealedLicense.PageVisible Then ConcealedLicenseTabControl1.SetUnlockState(state)
        If tabBusinessRegistration.PageVisible Then BusinessRegistrationTabControl1.SetUnlockState(state)
        ' _SetFieldOptions runs only on unlock and after every assignment above, so anything it
        ' sets is not overwritten by them.
        If state Then _SetFieldOptions()

        ' Copying the colours after the ReadOnly changes keeps internal notes looking like
        ' txtNotes in both states.
        TextBoxInternalNotes.BackColor = txtNotes.BackColor
        TextBoxInternalNotes.ForeColor = txtNotes.ForeColor
    End Sub

#End Region 'Security/Permissions


#Region "Image Methods"

    ''' <summary>
    ''' Matching ignores case because of ToUpper; any other text is read as a percentage by Val,
    ''' which stops at the first non-numeric character, so "75%" gives 75 and a zoom of 0.75.
    ''' </summary>
    Public Sub ZoomImage(ByVal Zoom As String)
        Select Case Zoom.ToUpper
            Case Is = "PAGEWIDTH" 'Use Zoom to fit the width of the Image control space.
                Me.ImageControl.imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.FitToWidth
            Case Is = "WHOLEPAGE"
                Me.ImageControl.imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.BestFitShrinkOnly
            Case Else
                Me.ImageControl.imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.None
                Me.ImageControl.imgMain.Zoom = Val(Zoom) / 100
        End Select
    End Sub

    Public Sub EnableAnnotations()

    End Sub

    Public Sub ShowPanWin(ByVal Visible As Boolean)

    End Sub

    ''' <summary>
    ''' Discards unsaved changes by clearing bDirty. A new document simply closes; a workflow
    ''' document is checked in and the form is closed and disposed; any other document is checked
    ''' in, its legal, collateral and image state is cleared, and it is reloaded from the database
    ''' and shown locked.
    ''' </summary>
    Sub CancelDoc()
        BusinessRegistrationTabControl1.IsCancelling = True
        bDirty = False
        _CleanupBusinessNameMessageBox()
        If OpenedFrom = EnumsAndStructs.DocOpenSource.ValidationQueue Then
            mValidator = Nothing
        End If

        If bEditingCollateral Then
            CancelCollateralEdit()
        End If

        ' These three branches are exclusive; bIsNewDoc is tested first, so a new document opened
        ' from a workflow is only closed, without CheckInDoc.
        If bIsNewDoc Then
            Me.Close()
        ElseIf FromWorkflow Then
            CheckInDoc(lDocID, -1)
            _documentOpened = Now
            Me.Close()
            Me.Dispose()
        Else
            CheckInDoc(lDocID, -1)
            If bLegalAddMode Or bLegalEditMode Then
                CancelCurrentLegal()
            End If

            Call ClearLegal()

            txtCollateralYear.Text = ""
            txtCollateralMake.Text = ""
            txtCollateralVIN.Text = ""
            txtCollateralNotes.Text = ""
            ImageControl.imgMain.Images.Clear()
            ImageControl.imgMain.Annotations.CurrentLayer.Items.Clear()
            DeleteTempImages()
            ' Edit mode is cleared before reloading, so OpenDoc, LoadThumbs and the lock pass all
            ' see the document as not being edited.
            bEditMode = False
            OpenDoc(lDocID)
            LoadThumbs()
            Call SetControlLockState(True)
            UpdateTools()
        End If

        ' This runs on every path, including after Close or Dispose in the first two branches.
        _BoldTabsWithData()
    End Sub

    ''' <summary>
    ''' Stores in bWorkflowRowRemoved the result of asking the main form's start screen to remove
    ''' the workflow task for DocID.
    ''' </summary>
    Sub UpdateWorkflowGrid(ByVal DocID As Integer)
        Dim main As frmMain
        main = modMain.MainForm
        bWorkflowRowRemoved = main.fStart.RemoveWorkflowTask(DocID)
    End Sub

    Private Sub _ClearReleasedByOnRelatingDocuments()
        ' The service is created and called only when at least one document is queued, so an empty
        ' list makes no database call.
        If _documentsToClearReleasedByField.Any() Then
            Dim documentService As New Services.DocumentService(SqlConnectionString)

            documentService.ClearReleasedByOnDocuments(_documentsToClearReleasedByField)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when Save reports Created. On success the form's return-to address, label,
    ''' _newReceiptId and _newReceiptDocumentId are updated, and labels are offered when
    ''' promptToPrintLabels is set. Customer and ReturnTo always receive the same values. When
    ''' neither tab is visible the customer strings stay Nothing and the source stays None.
    ''' </summary>
    Private Function CreateReceipt(ByVal promptToPrintLabels As Boolean) As Boolean
        Dim newReceipt As New Automation.Receipts.Receipt()
        newReceipt.CreationSource = "Documents"
        newReceipt.DepartmentID = iDeptID
        newReceipt.ReceiptDateTime = Now()
        newReceipt.AllowLabelPrinting = False
        newReceipt.CashDrawerID = CurrentUser.CashDrawerID

        Dim receiptSource As ReceiptSources = ReceiptSources.None

        Dim customerFullName As String
        Dim customerAddress1 As String
        Dim customerCity As String
        Dim customerState As String
        Dim customerZip As String

        If tabConcealedLicense.PageVisible Then
            ' Parts are joined with single spaces, so an empty middle name leaves a double space,
            ' for example "Ann  Lee".
            customerFullName = (ConcealedLicenseTabControl1.FirstNameTextBox.Text + " " + ConcealedLicenseTabControl1.MiddleNameTextBox.Text + " " + ConcealedLicenseTabControl1.LastNameTextBox.Text)
            customerAddress1 = ConcealedLicenseTabControl1.ResidentAddressTextBox.Text
            customerCity = ConcealedLicenseTabControl1.ResidentCityTextBox.Text
            ' The state comes from the office_state option, not from anything entered on the
            ' license tab.
            customerState = AppOptions.GetOption("office_state")
            customerZip = ConcealedLicenseTabControl1.ResidentZipTextBox.Text
            receiptSource = ReceiptSources.ConcealedPistolLicenses
        ElseIf tabBusinessRegistration.PageVisible Then
            Dim businessPrimaryOwner As BusinessRegistrationOwner = BusinessRegistrationTabControl1.GetPrimaryOwner()
            ' The primary owner's personal address is preferred; with no primary owner the
            ' business's own name and address are used.
            If (businessPrimaryOwner IsNot Nothing) Then
                customerFullName = businessPrimaryOwner.OwnerFirstName & " " & businessPrimaryOwner.OwnerLastName
                customerAddress1 = businessPrimaryOwner.OwnerAddress
                customerCity = businessPrimaryOwner.OwnerCity
                customerState = businessPrimaryOwner.AbbreviatedState
                customerZip = businessPrimaryOwner.OwnerZip
            Else
                customerFullName = BusinessRegistrationTabControl1.BusinessNameTextBox.Text
                customerAddress1 = BusinessRegistrationTabControl1.AddressTextBox.Text
                customerCity = BusinessRegistrationTabControl1.BusinessCityTextBox.Text
                customerState = BusinessRegistrationTabControl1.BusinessStateComboBox.SelectedValue
                customerZip = BusinessRegistrationTabControl1.BusinessZipTextBox.Text
            End If
            receiptSource = ReceiptSources.BusinessRegistrations
        End If


        newReceipt.Customer.Name = customerFullName
        newReceipt.Customer.Address1 = customerAddress1
        newReceipt.Customer.City = customerCity
        newReceipt.Customer.State = customerState
        newReceipt.Customer.Zip = customerZip

        newReceipt.ReturnTo.Name = customerFullName
        newReceipt.ReturnTo.Address1 = customerAddress1
        newReceipt.ReturnTo.City = customerCity
        newReceipt.ReturnTo.State = customerState
        newReceipt.ReturnTo.Zip = customerZip

        ''Create/Save the Document
        Dim documentReceiptItem As Automation.Receipts.ReceiptItem = newReceipt.NewItem(iDeptID, cboInstrument.SelectedValue, Val(txtPages.Text), -1, -1)
        ' The item's page count comes from Val, so a blank or non-numeric pages box gives 0.
        documentReceiptItem.Document.DepartmentID = iDeptID

        Dim saveResults As Automation.Receipts.ReceiptStatus.ReceiptCreatedStatusEnum = newReceipt.Save(receiptSource)

        ' lDocID takes the item's document ID before the status is checked, so it is overwritten
        ' even when the save fails.
        lDocID = documentReceiptItem.Document.DocID


        ' Any status other than Created returns False and leaves the return-to address and stored
        ' IDs unchanged.
        If saveResults = Automation.Receipts.ReceiptStatus.ReceiptCreatedStatusEnum.Created Then
            mReturnTo.Address1 = newReceipt.ReturnTo.Address1
            mReturnTo.Address2 = newReceipt.ReturnTo.Address2
            mReturnTo.City = newReceipt.ReturnTo.City
            mReturnTo.State = newReceipt.ReturnTo.State
            mReturnTo.Zip = newReceipt.ReturnTo.Zip
            mReturnTo.Name = newReceipt.ReturnTo.Name
            mReturnTo.CustomerID = newReceipt.ReturnTo.ID
            lblReturnTo.Text = modMain.FormatAddress(mReturnTo)
            _newReceiptId = newReceipt.ReceiptID
            _newReceiptDocumentId = documentReceiptItem.Document.DocID

            If (promptToPrintLabels) Then
                PrintLimitedLabels(newReceipt.ReceiptID, documentReceiptItem.Document.DocID)
            End If
        Else
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' printForm is late-bound Object because either dialog can be used, so PrintLabels,
    ''' PrintReceipt and PrintForm are resolved at run time. formFeedSet starts False and is passed
    ''' ByRef to PrintDocLabels.
    ''' </summary>
    Private Sub PrintLimitedLabels(receiptId As Integer, docId As Integer)
        Dim formFeedSet As Boolean = False
        Dim printForm As Object

        If (tabBusinessRegistration.PageVisible) Then
            printForm = New NewBusinessRegistrationReceiptPrintForm()
        Else
            printForm = New TitleLiensPrintForm()
        End If


        printForm.Text = "Print Labels and Receipts"

        If (printForm.ShowDialog(Me) = DialogResult.OK) Then

            ' These flags start True, and _ValidatePrinterSettings changes only those whose output
            ' was chosen; each print step below also checks the user's choice, so an unchosen
            ' output is never printed.
            Dim validatePrintLabels As Boolean = True
            Dim validatePrintReceipt As Boolean = True
            Dim validatePrintForm As Boolean = True

            Dim validationErrors As List(Of String) = _ValidatePrinterSettings(printForm, validatePrintLabels, validatePrintReceipt, validatePrintForm)
            If validationErrors.Any() Then
                Dim errorMessage As String

                ' Aggregate starts from an unassigned string, which VB concatenation treats as
                ' empty; each error gets two leading spaces and a trailing CR, so errors A and B
                ' become "  A" CR "  B" CR, and TrimEnd removes the last CR.
                errorMessage = validationErrors.Aggregate(errorMessage, Function(current, validationError) current + "  " + validationError + Chr(13))

                errorMessage = errorMessage.TrimEnd(Chr(13), Chr(10))
                MessageBox.Show(errorMessage, MISSING_PRINTER_SETTINGS_VALIDATION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


            ' Missing settings are reported together first, but any output whose printer is valid
            ' still prints.
            If printForm.PrintLabels And validatePrintLabels Then
                PrintDocLabels(docId, formFeedSet)
            End If

            If printForm.PrintReceipt And validatePrintReceipt Then
                PrintReceipt(receiptId)
            End If

            If (tabBusinessRegistration.PageVisible) Then
                If printForm.PrintForm And validatePrintForm Then
                    _PrintBusinessRegistration()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks only the outputs the user selected, and the forms printer only while the business
    ''' registration tab is visible. Each ByRef flag is written only when its output is selected.
    ''' The returned list holds one message for each failed check and is empty when all pass.
    ''' </summary>
    Private Function _ValidatePrinterSettings(printForm As Object, ByRef docLabelPrinterValid As Boolean, ByRef receiptPrinterValid As Boolean, ByRef formPrinterValid As Boolean) As List(Of String)
        Dim validationErrors As New List(Of String)()

        If printForm.PrintLabels Then
            docLabelPrinterValid = _ValidateDocLabelPrinter()
            If (docLabelPrinterValid = False) Then
                validationErrors.Add("Labels could not be printed.  Label printer settings have not been configured for this workstation.")
            End If
        End If

        If printForm.PrintReceipt Then
            receiptPrinterValid = _ValidateReceiptPrinter()
            If (receiptPrinterValid = False) Then
                validationErrors.Add("The receipt could not be printed.  Receipt printer settings have not been configured for this workstation.")
            End If
        End If

        If (tabBusinessRegistration.PageVisible) Then
            If printForm.PrintForm Then
                formPrinterValid = _ValidateFormPrinter()
                If (formPrinterValid = False) Then
                    validationErrors.Add(FORMS_PRINTER_VALIDATION_MESSAGE)
                End If
            End If
        End If

        Return validationErrors
    End Function

    ''' <summary>
    ''' The workstation option is parsed by PrinterDefinition.SetValue, and the forms printer counts
    ''' as configured only when both the printer name and the paper source are non-empty.
    ''' </summary>
    Private Function _ValidateFormPrinter() As Boolean
        Dim formsPrinter As Boolean = True
        Dim printerSettings As String = AppOptions.GetOptionByWorkstation("doc_forms_printer")
        Dim formsPrinterDefinition As New PrinterDefinition()
        formsPrinterDefinition.SetValue(printerSettings)

        If (formsPrinterDefinition Is Nothing) OrElse (formsPrinterDefinition.PrinterName Is Nothing) OrElse (formsPrinterDefinition.PaperSource Is Nothing) OrElse formsPrinterDefinition.PrinterName = "" OrElse formsPrinterDefinition.PaperSource = "" Then
            formsPrinter = False
        End If

        Return formsPrinter
    End Function

    Private Function _ValidateReceiptPrinter() As Boolean
        Dim receiptPrinterValid As Boolean = True
        Dim receiptPrinterSetting As String = AppOptions.GetOptionByWorkstation("receipt_printer")
        ' Appending "" turns Nothing into an empty string; a setting made only of pipes and
        ' spaces, such as "||" or " | ", counts as unset.
        If (receiptPrinterSetting & "").Replace("|", "").Trim = "" Then
            receiptPrinterValid = False
        End If

        Return receiptPrinterValid
    End Function

    Private Function _ValidateDocLabelPrinter() As Boolean
        Dim docLabelPrinterValid As Boolean = True
        ' Applies the same name-and-paper-source test as _ValidateFormPrinter, using the
        ' doc_label_printer option instead.
        Dim printerSettings As String = AppOptions.GetOptionByWorkstation("doc_label_printer")
        Dim docPrinterDefinition As New PrinterDefinition()

        docPrinterDefinition.SetValue(printerSettings)
        If (docPrinterDefinition Is Nothing) OrElse (docPrinterDefinition.PrinterName Is Nothing) OrElse (docPrinterDefinition.PaperSource Is Nothing) OrElse docPrinterDefinition.PrinterName = "" OrElse docPrinterDefinition.PaperSource = "" Then
            docLabelPrinterValid = False
        End If

        Return docLabelPrinterValid
    End Function


    ''' <summary>
    ''' A non-numeric business_registration_instrumentid option stops with an error. Otherwise the
    ''' form is printed, not previewed, for _newBusinessRegistrationId, which this method reads but
    ''' does not set.
    ''' </summary>
    Private Sub _PrintBusinessRegistration()
        Dim newBusinessRegistrationFormString As String
        Dim utilService As New Services.UtilitiesService(SqlConnectionString)

        newBusinessRegistrationFormString = utilService.GetOption(New BrateNo.Common.Criteria.OptionCriteria With {.OptionKey = "business_registration_instrumentid"})
        If Not IsNumeric(newBusinessRegistrationFormString) Then
            MessageBox.Show("There is no Business Registrations Instrument Default setup in Global Options.", "Instrument Not Setup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim instrumentService As New Services.InstrumentService(SqlConnectionString)
            Dim reportDefinitionID As Integer = instrumentService.GetReportDefinitionIdForInstrumentTypeAndReportType(newBusinessRegistrationFormString, BrateNo.Common.Enums.ReportTypes.BusinessRegistrationForm)
            _RunFormReport(reportDefinitionID, _newBusinessRegistrationId, False, ReportDesigner.ReportTypeEnum.BusinessRegistrationForm)
        End If
    End Sub

    ''' <summary>
    ''' A reportDefinitionId of 0 means no report is linked to the instrument type, and only a
    ''' message is shown. Types other than the two business registration types and the pistol
    ''' license renewal leave the data item as a plain Object and the name empty.
    ''' </summary>
    Private Sub _RunFormReport(reportDefinitionId As Integer, recordId As Integer, previewOnly As Boolean, reportType As ReportDesigner.ReportTypeEnum)
        If reportDefinitionId <> 0 Then
            Dim reportsService As New Services.ReportsService(SqlConnectionString)
            Dim reportDefinition As Classes.ReportDesigner.ReportDefinition = New Classes.ReportDesigner.ReportDefinition()
            Dim reportItem As Object = New Object()
            Dim reportItems As New List(Of Object)()

            Dim reportName As String = String.Empty

            If ((reportType = ReportDesigner.ReportTypeEnum.BusinessRegistrationForm) Or (reportType = ReportDesigner.ReportTypeEnum.BusinessRegistrationRenewal)) Then
                reportItem = reportsService.GetBusinessRegistrationReportItem(recordId)
                If reportType = ReportDesigner.ReportTypeEnum.BusinessRegistrationForm Then
                    reportName = "Business Registration"
                ElseIf (reportType = ReportDesigner.ReportTypeEnum.BusinessRegistrationRenewal) Then
                    reportName = "Business Registration Renewal"
                End If
            ElseIf reportType = ReportDesigner.ReportTypeEnum.ConcealedPistolLicenseRenewal Then
                reportItem = reportsService.GetCPLRenewalReportItem(recordId)
                reportName = "Pistol License Renewal"
            End If
            ' The report gets a list that holds exactly one data item.
            reportItems.Add(reportItem)

            reportDefinition.Open(reportDefinitionId, reportType)
            reportDefinition.Name = reportName
            reportDefinition.DataKey = recordId
            reportDefinition.DataSource = reportItems
            If previewOnly Then
                reportDefinition.Preview()
            Else
                Dim utilSvc As New Services.UtilitiesService(SqlConnectionString)
                Dim formsPrinterDef As New PrinterDefinition()
                ' When printing, the forms printer is read from the option for this machine's
                ' name, and only a blank or whitespace setting blocks printing; exactly one copy
                ' is sent to the parsed printer name.
                Dim printerSettings As String = utilSvc.GetOption(New BrateNo.Common.Criteria.OptionCriteria With {.WorkstationName = modMain.GetMachineName(), .OptionKey = "doc_forms_printer"})
                formsPrinterDef.SetValue(printerSettings)
                If Not String.IsNullOrWhiteSpace(printerSettings) Then
                    reportDefinition.Print(formsPrinterDef.PrinterName, 1)
                Else
                    MessageBox.Show(FORMS_PRINTER_VALIDATION_MESSAGE, MISSING_PRINTER_SETTINGS_VALIDATION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Else
            MessageBox.Show("The form could not be printed.  There is no report definition associated with this instrument type.", "Missing Report Definition", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    ''' <summary>
    ''' One LabelDefinition is reopened for each printable contract returned for docID, and
    ''' non-printable ones are skipped. messageShown is passed ByRef to each print call, so a value
    ''' set during an earlier label is seen by later ones and by the caller.
    ''' </summary>
    Private Sub PrintDocLabels(ByVal docID As Integer, ByRef messageShown As Boolean)
        Dim docLabel As New LabelDefinition

        For Each labelContract As LabelContract In LabelController.GetForCurrentReceipt(docID)
            If labelContract.IsPrintable Then
                docLabel.Open(labelContract)
                docLabel.PrintDocLabels(docID, messageShown, False, False, Nothing)
            End If
        Next
    End Sub

#End Region

#End Region

End Class
End Namespace
