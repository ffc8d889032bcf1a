Namespace BrateNo
Partial Public Class frmOptions
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' The document form's field options (FormID 1) the Skip indexing fields list shows; a ticked
    ''' field is skipped by the tab key.
    ''' </summary>
    Private _fieldOptions As List(Of BrateNo.Common.POCO.FieldOption)

    ''' <summary>
    ''' Shows the office's stored options in the window's boxes; the pages hosted as option controls
    ''' load their own when first shown. A yes/no option is ticked when it holds "yes".
    ''' </summary>
    Sub LoadData()
        ' The boxes that show their option as it stands come first: the lines below read them.
        For Each box In _TextOptions()
            ' The text is shown exactly as it is stored.
            box.Box.Text = AppOptions.GetOption(box.Key)
        Next
        For Each box In _YesNoOptions()
            ' Only the exact text "yes" ticks a box. An empty or any other value leaves it clear.
            box.Box.Checked = _IsYes(box.Key)
        Next

        '-----------------------------------------------------------------------------------------
        '           General
        '-----------------------------------------------------------------------------------------
        If IsNumeric(AppOptions.GetOption("max_locate_docs")) Then spinMaxDocs.EditValue = CDec(AppOptions.GetOption("max_locate_docs"))
        ' The resource path is shown as stored. SaveData trims it when writing it back.
        txtResourcePath.Text = AppOptions.GetOption("resource_path")

        ' Only the exact text "document" selects per-document labels. Any other value, including
        ' an empty one, selects per page. Setting both buttons leaves exactly one ticked.
        radBatchScanningLabelPerDocument.Checked = (AppOptions.GetOption("batch_scanning_label") = "document")
        radBatchScanningLabelPerPage.Checked = Not radBatchScanningLabelPerDocument.Checked

        ' The stored XML is parsed only when there is some. Otherwise _iDocDates is left as it is.
        ' The grid is bound through _iDocDatesSource, and SaveData writes _iDocDates back as XML.
        If AppOptions.GetOption("iDoc_dates") <> "" Then _iDocDates = iDocDatesStore.FromXML(AppOptions.GetOption("iDoc_dates"))
        _iDocDatesSource.DataSource = _iDocDates.Dates
        iDocDatesGrid.DataSource = _iDocDatesSource

        ' For example, use_email_disclaimer "yes" ticks EmailDisclaimerCheckBox in the loop above,
        ' which then enables the disclaimer text here.
        EmailDisclaimerTextBox.Enabled = EmailDisclaimerCheckBox.Checked

        ' Any assessor service type other than Eagle is Orion, as the returns screen reads it; each
        ' keeps its own address and sign-in.
        RadioButtonOrion.Checked = AppOptions.GetOption("ea_service_type") <> "" AndAlso Not AppOptions.GetOption("ea_service_type").Equals("Eagle", StringComparison.OrdinalIgnoreCase)
        ' For example, "orion" or "Other" selects Orion, while "", "Eagle" and "EAGLE" select
        ' Eagle.
        RadioButtonEagle.Checked = Not RadioButtonOrion.Checked
        ' The three boxes are shared by both services, and the radio choice decides which keys
        ' fill them. SaveData writes back by the same choice, so the other service's stored values
        ' stay untouched.
        If RadioButtonOrion.Checked Then
            EaServiceUrlTextBox.Text = AppOptions.GetOption("orion_service_url")
            IntegrationServiceUserTextBox.Text = AppOptions.GetOption("orion_service_userid")
            IntegrationServicePasswordSiteTextBox.Text = AppOptions.GetOption("orion_service_siteid")
        Else
            EaServiceUrlTextBox.Text = AppOptions.GetOption("ea_service_url")
            IntegrationServiceUserTextBox.Text = AppOptions.GetOption("ea_service_username")
            IntegrationServicePasswordSiteTextBox.Text = AppOptions.GetOption("ea_service_password")
        End If
        ' Both buttons are set from the one Boolean, so exactly one is ticked.
        RadioButtonIncludeImagesYes.Checked = _sendImagesToAssessorService
        RadioButtonIncludeImagesNo.Checked = Not _sendImagesToAssessorService

        '-----------------------------------------------------------------------------------------
        '           Receipting
        '-----------------------------------------------------------------------------------------
        txtReceiptSessionTimeout.Text = AppOptions.GetOption("receipt_session_timeout")
        ' The timeout box is enabled by its checkbox, which the yes/no loop has already set.
        txtReceiptSessionTimeout.Enabled = chkReceiptSessionTimeout.Checked
        ' The next numbers are shown as stored; filling them ticks their Apply boxes, which start
        ' clear so that a number is only written back when the user changes it.
        txtNextAvailReceiptNumber.Text = AppOptions.GetOption("next_receipt_number")
        txtNextAvailPOANumber.Text = AppOptions.GetOption("next_poa_number")
        txtNextAvailableTrackingNumber.Text = AppOptions.GetOption("next_receipt_tracking_number")
        ReceiptApplyNextReceiptNumberCheckBox.Checked = False
        ReceiptApplyNextPoaNumberCheckBox.Checked = False
        ReceiptApplyNextTrackingNumberCheckBox.Checked = False
        ' The offset is shown as stored and written back by SaveData as its Val.
        txtRecTimeOffset.Text = AppOptions.GetOption("receipting_time_offset")
        ' _SelectValue leaves the current selection when no item holds the stored ID.
        _SelectValue(cboPayOrderInstrument, AppOptions.GetOption("pay_order_inst"))
        ' The three stored flags map to one list place by priority. receipttime_on_save beats
        ' default_receipttime, which beats default_receiptdate. For example, both default flags
        ' "yes" gives place 2. SaveData writes back at most one "yes".
        If _IsYes("receipttime_on_save") Then
            cboDateTimeDefaults.SelectedIndex = 3
        ElseIf _IsYes("default_receipttime") Then
            cboDateTimeDefaults.SelectedIndex = 2
        ElseIf _IsYes("default_receiptdate") Then
            cboDateTimeDefaults.SelectedIndex = 1
        Else
            cboDateTimeDefaults.SelectedIndex = 0
        End If

        ' Only "yes" selects Change. Anything else selects Delete.
        radChange.Checked = _IsYes("change_instrument")
        radDelete.Checked = Not radChange.Checked
        _SelectValue(cboInstrumentType, AppOptions.GetOption("change_instrument_id"))
        txtIndexedPages.Text = AppOptions.GetOption("change_instrument_pages")
        ' Only the exact text "no" selects Always. An empty value and "yes" both select Prompt.
        radPrompt.Checked = Not (AppOptions.GetOption("void_item_prompt") = "no")
        radAlways.Checked = Not radPrompt.Checked

        '-----------------------------------------------------------------------------------------
        '           Indexing
        '-----------------------------------------------------------------------------------------
        ' The two duplicate warnings are on unless turned off, as the document window reads them.
        chkWarnDuplicateLegal.Checked = (AppOptions.GetOption("warn_duplegal") <> "no")
        ' Both warnings stay on for an empty value, and only "no" turns them off.
        chkWarnDuplicateRelating.Checked = (AppOptions.GetOption("warn_duprelating") <> "no")

        txtPadLength.Text = AppOptions.GetOption("assessor_pad_length")

        ' SaveData writes "none" for the third mode. This Select, though, sends any value other
        ' than "now" or "value" to that mode.
        Select Case AppOptions.GetOption("di_record_time")
            Case "now" : radDIRecTimeNow.Checked = True
            Case "value" : radDIDefaultRecTime.Checked = True
            Case Else : radDINoDefault.Checked = True
        End Select
        ' The default time is shown whatever mode is chosen, and it is saved as typed.
        txtDefaultRecTime.Text = AppOptions.GetOption("di_default_record_time")

        ' Each pair of options is kept as one yes/no value, shown on two radio buttons with
        ' exactly one ticked.
        radSubOnly.Checked = _IsYes("lgl_subdiv_only")
        radCitySub.Checked = Not radSubOnly.Checked
        radLegalModeMetes.Checked = _IsYes("use_metes")
        radLegalModeTRS.Checked = Not radLegalModeMetes.Checked

        ' Each custom label box is enabled by its show_customN checkbox, which was set by the
        ' yes/no loop.
        txtCustom1Label.Enabled = chkDisplayLegal1.Checked
        txtCustom2Label.Enabled = chkDisplayLegal2.Checked
        txtCustom3Label.Enabled = chkDisplayLegal3.Checked

        ' The digit limits are shown as stored. SaveData writes them back as their Val.
        txtTwpDigits.Text = AppOptions.GetOption("max_twp_digits")
        txtRgeDigits.Text = AppOptions.GetOption("max_rge_digits")

        ' The volume/certificate option is read as "true" (the program's start and the book type
        ' rules), so it is kept as True or False.
        IndexVolCertCheckBox.Checked = AppOptions.GetOption("show_volcert").Equals("true", StringComparison.OrdinalIgnoreCase)
        VolCertDisplayTextEdit.Text = AppOptions.GetOption("volcert_display")
        ' SaveData stores Boolean.ToString, "True" or "False". The case-insensitive compare above
        ' reads those back.
        VolCertDisplayTextEdit.Enabled = IndexVolCertCheckBox.Checked
        IndexVolCertLabel.Enabled = IndexVolCertCheckBox.Checked

        ' The options of form 1 are fetched with the SQL connection string. Each option is passed
        ' an empty dictionary before the list binds to it. SaveData hands this same list back to
        ' the service, so LoadData must run first.
        _fieldOptions = New Services.FieldOptionService(SqlConnectionString).GetFieldOptions(1)
        For Each fieldOption In _fieldOptions
            fieldOption.SetDisplayText(New Dictionary(Of Integer, String))
        Next
        FieldOptionsTabStopCheckedListBox.DataSource = _fieldOptions

        ' The legal search groups take the assessor and custom field labels loaded above.
        LoadLegalSearchGroups()

        '-----------------------------------------------------------------------------------------
        '           PT-55 and deed classes
        '-----------------------------------------------------------------------------------------
        txtSequence.Text = AppOptions.GetOption("PT55_next_incremental")
        ' PT55_next_incremental is written back only when this box is ticked afterwards.
        Pt55ApplyNextIncrementalCheckBox.Checked = False

        ' Each deed class list is selected by the ID stored for it. A missing or unknown ID leaves
        ' that list as it is.
        _SelectValue(cboExempt, AppOptions.GetOption("deed_class_exempt"))
        _SelectValue(cboFullConsideration, AppOptions.GetOption("deed_class_full"))
        _SelectValue(cboScheduleA, AppOptions.GetOption("deed_class_a"))
        _SelectValue(cboScheduleBx, AppOptions.GetOption("deed_class_bx"))
        _SelectValue(cboExemptMh, AppOptions.GetOption("deed_class_exempt_mh"))
        _SelectValue(cboFullConsiderationMh, AppOptions.GetOption("deed_class_full_mh"))
        _SelectValue(cboScheduleAmh, AppOptions.GetOption("deed_class_a_mh"))
        _SelectValue(cboScheduleBmh, AppOptions.GetOption("deed_class_bmh"))

        '-----------------------------------------------------------------------------------------
        '           Report options
        '-----------------------------------------------------------------------------------------
        ' The labels are kept by their file; the lists show their names.
        cboDefaultDocLabel.SelectedIndex = Math.Min(_LabelIndex(AppOptions.GetOption("default_doc_label")), cboDefaultDocLabel.Items.Count - 1)
        ' _LabelIndex gives 0, the blank entry, for an unknown label. Math.Min keeps the place
        ' within the list, so a list with fewer items than mLabels plus one cannot be given an
        ' index past its end.
        cboDefaultReturnLabel.SelectedIndex = Math.Min(_LabelIndex(AppOptions.GetOption("default_return_Label")), cboDefaultReturnLabel.Items.Count - 1)
        _LoadRevenueSummaryReportOptions()
    End Sub

    ''' <summary>
    ''' Stores what the window's boxes hold under the options the program reads, and has each
    ''' option page that was shown save its own. A next number is only written when its Apply box
    ''' is ticked; numbers are kept as their value (text that is no number counts as 0).
    ''' </summary>
    Sub SaveData()
        ' Text options are written as typed, with no trimming.
        For Each box In _TextOptions()
            AppOptions.SetOption(box.Key, box.Box.Text)
        Next
        For Each box In _YesNoOptions()
            ' Each box is written as "yes" or "no", never left empty.
            _SetYesNo(box.Key, box.Box.Checked)
        Next

        '-----------------------------------------------------------------------------------------
        '           General
        '-----------------------------------------------------------------------------------------
        AppOptions.SetOption("max_locate_docs", CStr(CInt(spinMaxDocs.Value)))
        ' Only the resource path is trimmed among these General values.
        AppOptions.SetOption("resource_path", txtResourcePath.Text.Trim)

        ' Per page is stored as "page". LoadData treats anything but "document" as per page.
        AppOptions.SetOption("batch_scanning_label", If(radBatchScanningLabelPerDocument.Checked, "document", "page"))
        ' EndEdit commits a cell still being edited, so a date typed last is in _iDocDates before
        ' ToXML reads it.
        iDocDatesGrid.EndEdit()
        AppOptions.SetOption("iDoc_dates", _iDocDates.ToXML())

        SaveLegalSearchGroups()

        ' Only "Orion" or "Eagle" is written, which LoadData reads back to the same choice.
        AppOptions.SetOption("ea_service_type", If(RadioButtonOrion.Checked, "Orion", "Eagle"))
        ' Only the chosen service's keys are written. The URL is trimmed, but the user and site
        ' values are not.
        If RadioButtonOrion.Checked Then
            AppOptions.SetOption("orion_service_url", EaServiceUrlTextBox.Text.Trim)
            AppOptions.SetOption("orion_service_userid", IntegrationServiceUserTextBox.Text)
            AppOptions.SetOption("orion_service_siteid", IntegrationServicePasswordSiteTextBox.Text)
        Else
            AppOptions.SetOption("ea_service_url", EaServiceUrlTextBox.Text.Trim)
            AppOptions.SetOption("ea_service_username", IntegrationServiceUserTextBox.Text)
            ' Kept as typed: the assessor service's proxy reads it so, and the utilities service takes
            ' a value it cannot decrypt as it stands.
            AppOptions.SetOption("ea_service_password", IntegrationServicePasswordSiteTextBox.Text)
        End If
        ' Read back as a Boolean by the window and as true/yes by the returns screen.
        AppOptions.SetOption("ea_service_include_images", RadioButtonIncludeImagesYes.Checked.ToString())

        '-----------------------------------------------------------------------------------------
        '           Receipting
        '-----------------------------------------------------------------------------------------
        AppOptions.SetOption("receipt_session_timeout", CStr(Val(txtReceiptSessionTimeout.Text)))
        ' Each next number is written only when its Apply box is ticked. Val reads leading digits,
        ' so "12abc" stores 12, "1,200" stores 1, and "" stores 0.
        If ReceiptApplyNextReceiptNumberCheckBox.Checked Then AppOptions.SetOption("next_receipt_number", CStr(Val(txtNextAvailReceiptNumber.Text)))
        If ReceiptApplyNextPoaNumberCheckBox.Checked Then AppOptions.SetOption("next_poa_number", CStr(Val(txtNextAvailPOANumber.Text)))
        If ReceiptApplyNextTrackingNumberCheckBox.Checked Then AppOptions.SetOption("next_receipt_tracking_number", CStr(Val(txtNextAvailableTrackingNumber.Text)))
        AppOptions.SetOption("receipting_time_offset", CStr(Val(txtRecTimeOffset.Text)))
        ' The blank entry stores "". UpdatePayOrderKey runs after the new value is set.
        AppOptions.SetOption("pay_order_inst", _SelectedValue(cboPayOrderInstrument))
        UpdatePayOrderKey()
        ' Place 0 writes "no" to all three flags. Place 3, for example, writes "yes" only to
        ' receipttime_on_save.
        _SetYesNo("default_receiptdate", cboDateTimeDefaults.SelectedIndex = 1)
        _SetYesNo("default_receipttime", cboDateTimeDefaults.SelectedIndex = 2)
        _SetYesNo("receipttime_on_save", cboDateTimeDefaults.SelectedIndex = 3)

        _SetYesNo("change_instrument", radChange.Checked)
        AppOptions.SetOption("change_instrument_id", _SelectedValue(cboInstrumentType))
        AppOptions.SetOption("change_instrument_pages", CStr(Val(txtIndexedPages.Text)))
        ' Prompt stores "yes" and Always stores "no", the one value LoadData reads as Always.
        _SetYesNo("void_item_prompt", radPrompt.Checked)

        '-----------------------------------------------------------------------------------------
        '           Indexing
        '-----------------------------------------------------------------------------------------
        _SetYesNo("warn_duplegal", chkWarnDuplicateLegal.Checked)
        _SetYesNo("warn_duprelating", chkWarnDuplicateRelating.Checked)
        ' The exceptions are written only when the list exists. For example, IDs 3 and 7 are
        ' stored as "3,7", and an empty list stores "".
        If _userDefinedInstrumentExceptions IsNot Nothing Then
            AppOptions.SetOption("instrument_exceptions", String.Join(",", _userDefinedInstrumentExceptions.Select(Function(i) i.ID)))
        End If

        AppOptions.SetOption("assessor_pad_length", CStr(Val(txtPadLength.Text)))

        ' The three modes are stored as "now", "value" or "none".
        AppOptions.SetOption("di_record_time", If(radDIRecTimeNow.Checked, "now", If(radDIDefaultRecTime.Checked, "value", "none")))
        AppOptions.SetOption("di_default_record_time", txtDefaultRecTime.Text)

        _SetYesNo("lgl_subdiv_only", radSubOnly.Checked)
        _SetYesNo("use_metes", radLegalModeMetes.Checked)

        AppOptions.SetOption("max_twp_digits", CStr(Val(txtTwpDigits.Text)))
        AppOptions.SetOption("max_rge_digits", CStr(Val(txtRgeDigits.Text)))

        ' This is stored as "True" or "False", not "yes" or "no", so it is not in the yes/no list.
        AppOptions.SetOption("show_volcert", IndexVolCertCheckBox.Checked.ToString())
        AppOptions.SetOption("volcert_display", VolCertDisplayTextEdit.Text)

        ' This saves the _fieldOptions list that LoadData filled, so saving without loading first
        ' has no list to send.
        Dim fieldOptionService As New Services.FieldOptionService(SqlConnectionString)
        fieldOptionService.SaveFieldOptions(_fieldOptions)

        '-----------------------------------------------------------------------------------------
        '           PT-55 and deed classes
        '-----------------------------------------------------------------------------------------
        If Pt55ApplyNextIncrementalCheckBox.Checked Then AppOptions.SetOption("PT55_next_incremental", CStr(Val(txtSequence.Text)))

        ' Each deed class list stores its chosen ID, or "" for the blank entry.
        AppOptions.SetOption("deed_class_exempt", _SelectedValue(cboExempt))
        AppOptions.SetOption("deed_class_full", _SelectedValue(cboFullConsideration))
        AppOptions.SetOption("deed_class_a", _SelectedValue(cboScheduleA))
        AppOptions.SetOption("deed_class_bx", _SelectedValue(cboScheduleBx))
        AppOptions.SetOption("deed_class_exempt_mh", _SelectedValue(cboExemptMh))
        AppOptions.SetOption("deed_class_full_mh", _SelectedValue(cboFullConsiderationMh))
        AppOptions.SetOption("deed_class_a_mh", _SelectedValue(cboScheduleAmh))
        AppOptions.SetOption("deed_class_bmh", _SelectedValue(cboScheduleBmh))

        '-----------------------------------------------------------------------------------------
        '           Report options
        '-----------------------------------------------------------------------------------------
        AppOptions.SetOption("default_doc_label", _LabelPath(cboDefaultDocLabel.SelectedIndex))
        ' The full label path from mLabels is stored. LoadData matches it back by file name only.
        ' Place 0, the blank entry, or -1, nothing chosen, stores "".
        AppOptions.SetOption("default_return_Label", _LabelPath(cboDefaultReturnLabel.SelectedIndex))
        _SaveRevenueSummaryReportOptions()

        '-----------------------------------------------------------------------------------------
        '           The option pages that were shown
        '-----------------------------------------------------------------------------------------
        If _mortgageRegistrationLoaded Then MortgageRegistrationsOptionControl1.Save()
        ' Each page saves only when its loaded flag is set, so a page the user never opened writes
        ' nothing.
        If _eRecordingLoaded Then ERecordingOptionControl1.Save()
        If _autoIndexLoaded Then AutoIndexingOptionControl1.Save()
        If _titlesLoaded Then TitlesOptionControl1.Save()
        If _birthAndDeathLoaded Then BirthAndDeathOptionControl1.Save()
        If _concealedLicenseLoaded Then ConcealedLicensesOptionControl1.Save()
        If _businessRegistrationLoaded Then BusinessRegistrationsOptionControl1.Save()
        If _publicPrintingLoaded Then PublicPrintingOptionsControl.Save()
    End Sub

    ''' <summary>
    ''' How the holidays list shows a holiday: "January 1" for a fixed day, "Third Monday of
    ''' January" for the Nth weekday (week 5: "Last").
    ''' </summary>
    Function GetHolidayDisplay(ByVal holiday As Holiday) As String
        ' GetValueOrDefault gives 0 for a missing month, which fails the check. Any month outside
        ' 1 to 12 gives "".
        Dim month As String = If(holiday.Month.GetValueOrDefault() >= 1 AndAlso holiday.Month.Value <= 12, MonthName(holiday.Month.Value), "")
        ' A day wins over a week rule. For example, Month 7, Day 4 gives "July 4". A day with no
        ' valid month gives " 4".
        If holiday.Day.GetValueOrDefault() > 0 Then Return month & " " & holiday.Day.Value
        ' Without both a week and a weekday, only the month name is returned.
        If Not holiday.Week.HasValue OrElse Not holiday.DayOfWeek.HasValue Then Return month
        ' The week is clamped to 1 to 5. For example, 3 gives "Third", 0 gives "First", and 7
        ' gives "Last".
        Dim week As String = {"First", "Second", "Third", "Fourth", "Last"}(Math.Min(Math.Max(holiday.Week.Value, 1), 5) - 1)
        ' With Sunday as the first day, DayOfWeek 1 is Sunday and 2 is Monday. So Month 1, Week 3,
        ' DayOfWeek 2 gives "Third Monday of January". WeekdayName throws for a value outside 1 to
        ' 7.
        Return week & " " & WeekdayName(holiday.DayOfWeek.Value, False, FirstDayOfWeek.Sunday) & " of " & month
    End Function

    ''' <summary>
    ''' The boxes that show their option as it is stored and keep what they hold, with the option
    ''' each stands for.
    ''' </summary>
    Private Function _TextOptions() As (Box As Control, Key As String)()
        ' LoadData and SaveData both walk this list, so one entry both fills and stores a text
        ' option. The key must match the one the rest of the program reads.
        Return {
            (txtCountyName, "county_name"), ' General
            (txtCountyNumber, "county_number"),
            (txtCountySeat, "county_seat"),
            (txtClerkName, "clerk_name"),
            (txtOfficeName, "office_name"),
            (txtAddress1, "office_add1"),
            (txtAddress2, "office_add2"),
            (txtCity, "office_city"),
            (txtState, "office_state"),
            (txtZip, "office_zip"),
            (txtPhone, "office_phone"),
            (txtEmail, "office_email"),
            (TextBoxOfficeWebsite, "office_website"),
            (EmailDisclaimerTextBox, "email_disclaimer"),
            (EmailDefaultSubjectTextBox, "email_default_subject"),
            (EmailDefaultBodyTextBox, "email_default_body"),
            (WatermarkTextTextBox, "watermark_text"),
            (ReceiptEmailSubjectTextBox, "receipt_email_default_subject"),
            (ReceiptEmailBodyTextBox, "receipt_email_default_body"),
            (ReceiptEndorsementTextBox, "endorsement_text"), ' Receipting
            (ReceivedStampTextBox, "received_stamp_text"),
            (txtAssessorTabLabel, "assessor_tab_label"), ' Indexing
            (txtAssessorNumberMask, "assessor_number_mask"),
            (txtWebfusionURL, "webfusion_url"),
            (txtCustom1Label, "legal_custom1_label"),
            (txtCustom2Label, "legal_custom2_label"),
            (txtCustom3Label, "legal_custom3_label"),
            (BookLabelTextEdit, "book_label"),
            (PageLabelTextEdit, "page_label"),
            (txtFormat, "PT55_format"), ' PT-55 and deed classes
            (txtLegalFormat, "PT55LegalFormat"),
            (txtLotHeader, "PT55_lbl_lot"),
            (txtBlockHeader, "PT55_lbl_block"),
            (txtCityHeader, "PT55_lbl_city"),
            (txtSubHeader, "PT55_lbl_sub"),
            (txtTwpHeader, "PT55_lbl_twp"),
            (txtRgeHeader, "PT55_lbl_rge"),
            (txtSecHeader, "PT55_lbl_sec"),
            (txtLegalHeader, "PT55_lbl_legal"),
            (txtNotesHeader, "PT55_lbl_notes"),
            (txtCustom1Header, "PT55_custom1_label"),
            (txtCustom2Header, "PT55_custom2_label"),
            (txtCustom3Header, "PT55_custom3_label"),
            (txtBxAdditionalDesc, "bxAdditionalLegal"),
            (txtBxLegalFormat, "bxLegalFormat"),
            (txtBxLotHeader, "bx_lbl_lot"),
            (txtBxBlockHeader, "bx_lbl_block"),
            (txtBxCityHeader, "bx_lbl_city"),
            (txtBxSubHeader, "bx_lbl_sub"),
            (txtBxTwpHeader, "bx_lbl_twp"),
            (txtBxRgeHeader, "bx_lbl_rge"),
            (txtBxSecHeader, "bx_lbl_sec"),
            (txtBxLegalHeader, "bx_lbl_legal"),
            (txtBxNotesHeader, "bx_lbl_notes"),
            (txtFNRDisclaimer, "fnr_disclaimer"), ' Report options
            (txtStatementMemo, "cust_statement_memo"),
            (txtLocDisclaimer, "locate_disclaimer"),
            (txtLienDisclaimer, "lien_disclaimer")}
    End Function

    ''' <summary>The boxes ticked when their option holds "yes", kept as yes or no, with the option each stands for.</summary>
    Private Function _YesNoOptions() As (Box As CheckBox, Key As String)()
        ' Like _TextOptions, one entry here both loads and saves a checkbox through _IsYes and
        ' _SetYesNo.
        Return {
            (chkAutoLogin, "auto_login"), ' General
            (chkShowUserInTitle, "show_user_in_title"),
            (chkShowDeptInTitle, "show_dept_in_title"),
            (chkAllowFutureDates, "AllowFutureDates"),
            (chkTimeFormat, "use_long_time_format"),
            (CapitalizeOCRCheckBox, "capitalize_ocr"),
            (SetCapsOnCheckBox, "caps_lock_on"),
            (EmailDisclaimerCheckBox, "use_email_disclaimer"),
            (IncludeDefaultWatermarkCheckBox, "watermark_default"),
            (GeneralCustom1GovLotsCheckBox, "custom1_gov_lots"),
            (HideRuralLotSearchCheckBox, "hide_rural_lot_search"),
            (chkReceiptSessionTimeout, "use_receipt_session_timeout"), ' Receipting
            (chkPOASequence, "use_poa_sequence"),
            (chkTrackSuspendedReceipts, "use_receipt_tracking_number"),
            (CheckBoxAllowPrivateFeeItems, "allow_private_fee_items"),
            (CheckBoxShowFeeItemDetailOnBuiltInReceipts, "rec_show_fee_item_detail_builtin"),
            (chkAutoEnterPartiesFromCodes, "auto_enter_parties_from_codes"), ' Indexing
            (chkWarnDuplicateRecordTime, "warn_duplicate_record_time"),
            (chkAllowDuplicateDirectIndexTimes, "allow_duplicate_direct_index_times"),
            (chkWarnPageCountMismatch, "warn_page_count_mismatch"),
            (chkWarnOnNoDocDate, "warn_no_doc_date"),
            (chkWarnSubdivision, "warn_citynosubdivision"),
            (chkWarnNoCityTRS, "warn_nocitytrs"),
            (chkPadAssessorNumber, "pad_assessor_number"),
            (chkFeeStructure, "req_fee_structure"),
            (chkInstCode, "req_inst_code"),
            (chkBookType, "req_book_type"),
            (chkExtFieldSet, "req_ext_field_set"),
            (chkWorkflow, "req_workflow_schema"),
            (chkShowMain, "default_main_tab"),
            (chkShowFees, "default_fees_tab"),
            (chkShowRelating, "default_relating_tab"),
            (chkShowLegals, "default_legals_tab"),
            (chkShowExtended, "default_ext_tab"),
            (chkShowAssessor, "default_assessor_tab"),
            (chkShowCollateral, "default_collateral_tab"),
            (chkWorkflowBypass, "di_workflow_bypass"),
            (chkDIPrintLabels, "di_print_labels"),
            (chkVerifyLotsAndBlocks, "lgl_verify_block_lot"),
            (chkUseTRSPrefix, "use_trs_prefix"),
            (chkUseTRSSuffix, "use_trs_suffix"),
            (chkUseSTR, "use_str"),
            (chkAllowAddingTRS, "allow_adding_trs"),
            (chkAllowQQQDescriptions, "allow_qqq_descriptions"),
            (chkDisplayLegal1, "show_custom1"),
            (chkDisplayLegal2, "show_custom2"),
            (chkDisplayLegal3, "show_custom3"),
            (LegalPageRecallCheckBox, "legal_page_recall"),
            (LegalHoldOnlyCitySubTrsCheckBox, "legal_hold_only_citysub_trs"),
            (SetIndexingFocusCheckBox, "set_indexing_focus"),
            (SkipWhileDirectIndexingCheckBox, "skip_while_direct_indexing"),
            (chkDocNotes, "PT55_docnotes_memo"), ' PT-55 and deed classes
            (chkShowLocDisclaimer, "show_locate_disclaimer"), ' Report options
            (chkShowLienDisclaimer, "show_lien_disclaimer"),
            (chkSendLabelSize, "send_label_size")}
    End Function

    Private Shared Function _IsYes(ByVal key As String) As Boolean
        ' An empty value, "no" or any other text all give False.
        Return AppOptions.GetOption(key) = "yes"
    End Function

    Private Shared Sub _SetYesNo(ByVal key As String, ByVal value As Boolean)
        ' Only "yes" or "no" is ever written.
        AppOptions.SetOption(key, If(value, "yes", "no"))
    End Sub

    ''' <summary>Selects the item of a list of NameValuePairs that holds the value (an ID).</summary>
    Private Shared Sub _SelectValue(ByVal combo As ComboBox, ByVal value As String)
        ' Every item is checked, so if two items hold the value the later one is chosen. Items
        ' that are not NameValuePairs, such as a blank entry, are skipped, and no match leaves the
        ' selection unchanged.
        For Each item In combo.Items
            If TypeOf item Is NameValuePair AndAlso CType(item, NameValuePair).Value = value Then combo.SelectedItem = item
        Next
    End Sub

    ''' <summary>The value (an ID) of the NameValuePair chosen; empty for the blank entry.</summary>
    Private Shared Function _SelectedValue(ByVal combo As ComboBox) As String
        ' Nothing chosen, or a non-NameValuePair entry, also gives "".
        Return If(TypeOf combo.SelectedItem Is NameValuePair, CType(combo.SelectedItem, NameValuePair).Value, "")
    End Function

    ''' <summary>
    ''' The place in the label lists of the label kept (its file, by name); 0, the blank entry, when
    ''' it is none of them.
    ''' </summary>
    Private Function _LabelIndex(ByVal stored As String) As Integer
        ' An empty stored value gives the blank entry.
        If stored = "" Then Return 0
        ' mLabels is read from 1 to Count, and each index matches the lists' place, because place
        ' 0 is the blank entry. Names are compared through LabelController.GetFileNameFromPath,
        ' ignoring case, so a label kept under another folder still matches when its name agrees.
        For i = 1 To mLabels.Count
            If LabelController.GetFileNameFromPath(CType(mLabels(i), NameValuePair).Value, True).Equals(LabelController.GetFileNameFromPath(stored, True), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return 0
    End Function

    ''' <summary>The file of the label at this place in the label lists; empty for the blank entry.</summary>
    Private Function _LabelPath(ByVal index As Integer) As String
        ' Place 0 (the blank entry), -1 (nothing chosen) and any place past mLabels.Count all give
        ' "".
        Return If(index >= 1 AndAlso index <= mLabels.Count, CType(mLabels(index), NameValuePair).Value, "")
    End Function

End Class
End Namespace
