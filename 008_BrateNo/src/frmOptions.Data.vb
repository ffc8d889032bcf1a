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
        '-----------------------------------------------------------------------------------------
        '           General
        '-----------------------------------------------------------------------------------------
        If IsNumeric(AppOptions.GetOption("max_locate_docs")) Then spinMaxDocs.EditValue = CDec(AppOptions.GetOption("max_locate_docs"))
        txtResourcePath.Text = AppOptions.GetOption("resource_path")
        chkAutoLogin.Checked = _IsYes("auto_login")
        chkShowUserInTitle.Checked = _IsYes("show_user_in_title")
        chkShowDeptInTitle.Checked = _IsYes("show_dept_in_title")
        chkAllowFutureDates.Checked = _IsYes("AllowFutureDates")
        chkTimeFormat.Checked = _IsYes("use_long_time_format")
        CapitalizeOCRCheckBox.Checked = _IsYes("capitalize_ocr")
        SetCapsOnCheckBox.Checked = _IsYes("caps_lock_on")

        txtCountyName.Text = AppOptions.GetOption("county_name")
        txtCountyNumber.Text = AppOptions.GetOption("county_number")
        txtCountySeat.Text = AppOptions.GetOption("county_seat")
        txtClerkName.Text = AppOptions.GetOption("clerk_name")
        txtOfficeName.Text = AppOptions.GetOption("office_name")
        txtAddress1.Text = AppOptions.GetOption("office_add1")
        txtAddress2.Text = AppOptions.GetOption("office_add2")
        txtCity.Text = AppOptions.GetOption("office_city")
        txtState.Text = AppOptions.GetOption("office_state")
        txtZip.Text = AppOptions.GetOption("office_zip")
        txtPhone.Text = AppOptions.GetOption("office_phone")
        txtEmail.Text = AppOptions.GetOption("office_email")
        TextBoxOfficeWebsite.Text = AppOptions.GetOption("office_website")

        radBatchScanningLabelPerDocument.Checked = (AppOptions.GetOption("batch_scanning_label") = "document")
        radBatchScanningLabelPerPage.Checked = Not radBatchScanningLabelPerDocument.Checked

        If AppOptions.GetOption("iDoc_dates") <> "" Then _iDocDates = iDocDatesStore.FromXML(AppOptions.GetOption("iDoc_dates"))
        _iDocDatesSource.DataSource = _iDocDates.Dates
        iDocDatesGrid.DataSource = _iDocDatesSource

        EmailDisclaimerCheckBox.Checked = _IsYes("use_email_disclaimer")
        EmailDisclaimerTextBox.Text = AppOptions.GetOption("email_disclaimer")
        EmailDisclaimerTextBox.Enabled = EmailDisclaimerCheckBox.Checked
        EmailDefaultSubjectTextBox.Text = AppOptions.GetOption("email_default_subject")
        EmailDefaultBodyTextBox.Text = AppOptions.GetOption("email_default_body")
        IncludeDefaultWatermarkCheckBox.Checked = _IsYes("watermark_default")
        WatermarkTextTextBox.Text = AppOptions.GetOption("watermark_text")
        ReceiptEmailSubjectTextBox.Text = AppOptions.GetOption("receipt_email_default_subject")
        ReceiptEmailBodyTextBox.Text = AppOptions.GetOption("receipt_email_default_body")
        GeneralCustom1GovLotsCheckBox.Checked = _IsYes("custom1_gov_lots")
        HideRuralLotSearchCheckBox.Checked = _IsYes("hide_rural_lot_search")

        ' Any assessor service type other than Eagle is Orion, as the returns screen reads it; each
        ' keeps its own address and sign-in.
        RadioButtonOrion.Checked = AppOptions.GetOption("ea_service_type") <> "" AndAlso Not AppOptions.GetOption("ea_service_type").Equals("Eagle", StringComparison.OrdinalIgnoreCase)
        RadioButtonEagle.Checked = Not RadioButtonOrion.Checked
        If RadioButtonOrion.Checked Then
            EaServiceUrlTextBox.Text = AppOptions.GetOption("orion_service_url")
            IntegrationServiceUserTextBox.Text = AppOptions.GetOption("orion_service_userid")
            IntegrationServicePasswordSiteTextBox.Text = AppOptions.GetOption("orion_service_siteid")
        Else
            EaServiceUrlTextBox.Text = AppOptions.GetOption("ea_service_url")
            IntegrationServiceUserTextBox.Text = AppOptions.GetOption("ea_service_username")
            IntegrationServicePasswordSiteTextBox.Text = AppOptions.GetOption("ea_service_password")
        End If
        RadioButtonIncludeImagesYes.Checked = _sendImagesToAssessorService
        RadioButtonIncludeImagesNo.Checked = Not _sendImagesToAssessorService

        '-----------------------------------------------------------------------------------------
        '           Receipting
        '-----------------------------------------------------------------------------------------
        chkReceiptSessionTimeout.Checked = _IsYes("use_receipt_session_timeout")
        txtReceiptSessionTimeout.Text = AppOptions.GetOption("receipt_session_timeout")
        txtReceiptSessionTimeout.Enabled = chkReceiptSessionTimeout.Checked
        chkPOASequence.Checked = _IsYes("use_poa_sequence")
        chkTrackSuspendedReceipts.Checked = _IsYes("use_receipt_tracking_number")
        ' The next numbers are shown as stored; filling them ticks their Apply boxes, which start
        ' clear so that a number is only written back when the user changes it.
        txtNextAvailReceiptNumber.Text = AppOptions.GetOption("next_receipt_number")
        txtNextAvailPOANumber.Text = AppOptions.GetOption("next_poa_number")
        txtNextAvailableTrackingNumber.Text = AppOptions.GetOption("next_receipt_tracking_number")
        ReceiptApplyNextReceiptNumberCheckBox.Checked = False
        ReceiptApplyNextPoaNumberCheckBox.Checked = False
        ReceiptApplyNextTrackingNumberCheckBox.Checked = False
        txtRecTimeOffset.Text = AppOptions.GetOption("receipting_time_offset")
        _SelectValue(cboPayOrderInstrument, AppOptions.GetOption("pay_order_inst"))
        If _IsYes("receipttime_on_save") Then
            cboDateTimeDefaults.SelectedIndex = 3
        ElseIf _IsYes("default_receipttime") Then
            cboDateTimeDefaults.SelectedIndex = 2
        ElseIf _IsYes("default_receiptdate") Then
            cboDateTimeDefaults.SelectedIndex = 1
        Else
            cboDateTimeDefaults.SelectedIndex = 0
        End If
        CheckBoxAllowPrivateFeeItems.Checked = _IsYes("allow_private_fee_items")
        CheckBoxShowFeeItemDetailOnBuiltInReceipts.Checked = _IsYes("rec_show_fee_item_detail_builtin")
        ReceiptEndorsementTextBox.Text = AppOptions.GetOption("endorsement_text")
        ReceivedStampTextBox.Text = AppOptions.GetOption("received_stamp_text")

        radChange.Checked = _IsYes("change_instrument")
        radDelete.Checked = Not radChange.Checked
        _SelectValue(cboInstrumentType, AppOptions.GetOption("change_instrument_id"))
        txtIndexedPages.Text = AppOptions.GetOption("change_instrument_pages")
        radPrompt.Checked = Not (AppOptions.GetOption("void_item_prompt") = "no")
        radAlways.Checked = Not radPrompt.Checked

        '-----------------------------------------------------------------------------------------
        '           Indexing
        '-----------------------------------------------------------------------------------------
        chkAutoEnterPartiesFromCodes.Checked = _IsYes("auto_enter_parties_from_codes")
        ' The two duplicate warnings are on unless turned off, as the document window reads them.
        chkWarnDuplicateLegal.Checked = (AppOptions.GetOption("warn_duplegal") <> "no")
        chkWarnDuplicateRelating.Checked = (AppOptions.GetOption("warn_duprelating") <> "no")
        chkWarnDuplicateRecordTime.Checked = _IsYes("warn_duplicate_record_time")
        chkAllowDuplicateDirectIndexTimes.Checked = _IsYes("allow_duplicate_direct_index_times")
        chkWarnPageCountMismatch.Checked = _IsYes("warn_page_count_mismatch")
        chkWarnOnNoDocDate.Checked = _IsYes("warn_no_doc_date")
        chkWarnSubdivision.Checked = _IsYes("warn_citynosubdivision")
        chkWarnNoCityTRS.Checked = _IsYes("warn_nocitytrs")

        txtAssessorTabLabel.Text = AppOptions.GetOption("assessor_tab_label")
        txtAssessorNumberMask.Text = AppOptions.GetOption("assessor_number_mask")
        chkPadAssessorNumber.Checked = _IsYes("pad_assessor_number")
        txtPadLength.Text = AppOptions.GetOption("assessor_pad_length")
        txtWebfusionURL.Text = AppOptions.GetOption("webfusion_url")

        chkFeeStructure.Checked = _IsYes("req_fee_structure")
        chkInstCode.Checked = _IsYes("req_inst_code")
        chkBookType.Checked = _IsYes("req_book_type")
        chkExtFieldSet.Checked = _IsYes("req_ext_field_set")
        chkWorkflow.Checked = _IsYes("req_workflow_schema")

        chkShowMain.Checked = _IsYes("default_main_tab")
        chkShowFees.Checked = _IsYes("default_fees_tab")
        chkShowRelating.Checked = _IsYes("default_relating_tab")
        chkShowLegals.Checked = _IsYes("default_legals_tab")
        chkShowExtended.Checked = _IsYes("default_ext_tab")
        chkShowAssessor.Checked = _IsYes("default_assessor_tab")
        chkShowCollateral.Checked = _IsYes("default_collateral_tab")

        chkWorkflowBypass.Checked = _IsYes("di_workflow_bypass")
        chkDIPrintLabels.Checked = _IsYes("di_print_labels")
        Select Case AppOptions.GetOption("di_record_time")
            Case "now" : radDIRecTimeNow.Checked = True
            Case "value" : radDIDefaultRecTime.Checked = True
            Case Else : radDINoDefault.Checked = True
        End Select
        txtDefaultRecTime.Text = AppOptions.GetOption("di_default_record_time")

        radSubOnly.Checked = _IsYes("lgl_subdiv_only")
        radCitySub.Checked = Not radSubOnly.Checked
        chkVerifyLotsAndBlocks.Checked = _IsYes("lgl_verify_block_lot")
        radLegalModeMetes.Checked = _IsYes("use_metes")
        radLegalModeTRS.Checked = Not radLegalModeMetes.Checked
        chkUseTRSPrefix.Checked = _IsYes("use_trs_prefix")
        chkUseTRSSuffix.Checked = _IsYes("use_trs_suffix")
        chkUseSTR.Checked = _IsYes("use_str")
        chkAllowAddingTRS.Checked = _IsYes("allow_adding_trs")
        chkAllowQQQDescriptions.Checked = _IsYes("allow_qqq_descriptions")

        chkDisplayLegal1.Checked = _IsYes("show_custom1")
        chkDisplayLegal2.Checked = _IsYes("show_custom2")
        chkDisplayLegal3.Checked = _IsYes("show_custom3")
        txtCustom1Label.Text = AppOptions.GetOption("legal_custom1_label")
        txtCustom2Label.Text = AppOptions.GetOption("legal_custom2_label")
        txtCustom3Label.Text = AppOptions.GetOption("legal_custom3_label")
        txtCustom1Label.Enabled = chkDisplayLegal1.Checked
        txtCustom2Label.Enabled = chkDisplayLegal2.Checked
        txtCustom3Label.Enabled = chkDisplayLegal3.Checked

        txtTwpDigits.Text = AppOptions.GetOption("max_twp_digits")
        txtRgeDigits.Text = AppOptions.GetOption("max_rge_digits")

        BookLabelTextEdit.Text = AppOptions.GetOption("book_label")
        PageLabelTextEdit.Text = AppOptions.GetOption("page_label")
        ' The volume/certificate option is read as "true" (the program's start and the book type
        ' rules), so it is kept as True or False.
        IndexVolCertCheckBox.Checked = AppOptions.GetOption("show_volcert").Equals("true", StringComparison.OrdinalIgnoreCase)
        VolCertDisplayTextEdit.Text = AppOptions.GetOption("volcert_display")
        VolCertDisplayTextEdit.Enabled = IndexVolCertCheckBox.Checked
        IndexVolCertLabel.Enabled = IndexVolCertCheckBox.Checked

        LegalPageRecallCheckBox.Checked = _IsYes("legal_page_recall")
        LegalHoldOnlyCitySubTrsCheckBox.Checked = _IsYes("legal_hold_only_citysub_trs")
        SetIndexingFocusCheckBox.Checked = _IsYes("set_indexing_focus")
        SkipWhileDirectIndexingCheckBox.Checked = _IsYes("skip_while_direct_indexing")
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
        txtFormat.Text = AppOptions.GetOption("PT55_format")
        txtSequence.Text = AppOptions.GetOption("PT55_next_incremental")
        Pt55ApplyNextIncrementalCheckBox.Checked = False
        chkDocNotes.Checked = _IsYes("PT55_docnotes_memo")
        txtLegalFormat.Text = AppOptions.GetOption("PT55LegalFormat")
        txtLotHeader.Text = AppOptions.GetOption("PT55_lbl_lot")
        txtBlockHeader.Text = AppOptions.GetOption("PT55_lbl_block")
        txtCityHeader.Text = AppOptions.GetOption("PT55_lbl_city")
        txtSubHeader.Text = AppOptions.GetOption("PT55_lbl_sub")
        txtTwpHeader.Text = AppOptions.GetOption("PT55_lbl_twp")
        txtRgeHeader.Text = AppOptions.GetOption("PT55_lbl_rge")
        txtSecHeader.Text = AppOptions.GetOption("PT55_lbl_sec")
        txtLegalHeader.Text = AppOptions.GetOption("PT55_lbl_legal")
        txtNotesHeader.Text = AppOptions.GetOption("PT55_lbl_notes")
        txtCustom1Header.Text = AppOptions.GetOption("PT55_custom1_label")
        txtCustom2Header.Text = AppOptions.GetOption("PT55_custom2_label")
        txtCustom3Header.Text = AppOptions.GetOption("PT55_custom3_label")

        _SelectValue(cboExempt, AppOptions.GetOption("deed_class_exempt"))
        _SelectValue(cboFullConsideration, AppOptions.GetOption("deed_class_full"))
        _SelectValue(cboScheduleA, AppOptions.GetOption("deed_class_a"))
        _SelectValue(cboScheduleBx, AppOptions.GetOption("deed_class_bx"))
        _SelectValue(cboExemptMh, AppOptions.GetOption("deed_class_exempt_mh"))
        _SelectValue(cboFullConsiderationMh, AppOptions.GetOption("deed_class_full_mh"))
        _SelectValue(cboScheduleAmh, AppOptions.GetOption("deed_class_a_mh"))
        _SelectValue(cboScheduleBmh, AppOptions.GetOption("deed_class_bmh"))
        txtBxAdditionalDesc.Text = AppOptions.GetOption("bxAdditionalLegal")
        txtBxLegalFormat.Text = AppOptions.GetOption("bxLegalFormat")
        txtBxLotHeader.Text = AppOptions.GetOption("bx_lbl_lot")
        txtBxBlockHeader.Text = AppOptions.GetOption("bx_lbl_block")
        txtBxCityHeader.Text = AppOptions.GetOption("bx_lbl_city")
        txtBxSubHeader.Text = AppOptions.GetOption("bx_lbl_sub")
        txtBxTwpHeader.Text = AppOptions.GetOption("bx_lbl_twp")
        txtBxRgeHeader.Text = AppOptions.GetOption("bx_lbl_rge")
        txtBxSecHeader.Text = AppOptions.GetOption("bx_lbl_sec")
        txtBxLegalHeader.Text = AppOptions.GetOption("bx_lbl_legal")
        txtBxNotesHeader.Text = AppOptions.GetOption("bx_lbl_notes")

        '-----------------------------------------------------------------------------------------
        '           Report options
        '-----------------------------------------------------------------------------------------
        txtFNRDisclaimer.Text = AppOptions.GetOption("fnr_disclaimer")
        txtStatementMemo.Text = AppOptions.GetOption("cust_statement_memo")
        txtLocDisclaimer.Text = AppOptions.GetOption("locate_disclaimer")
        chkShowLocDisclaimer.Checked = _IsYes("show_locate_disclaimer")
        txtLienDisclaimer.Text = AppOptions.GetOption("lien_disclaimer")
        chkShowLienDisclaimer.Checked = _IsYes("show_lien_disclaimer")
        ' The labels are kept by their file; the lists show their names.
        cboDefaultDocLabel.SelectedIndex = Math.Min(_LabelIndex(AppOptions.GetOption("default_doc_label")), cboDefaultDocLabel.Items.Count - 1)
        cboDefaultReturnLabel.SelectedIndex = Math.Min(_LabelIndex(AppOptions.GetOption("default_return_Label")), cboDefaultReturnLabel.Items.Count - 1)
        chkSendLabelSize.Checked = _IsYes("send_label_size")
        _LoadRevenueSummaryReportOptions()
    End Sub

    ''' <summary>
    ''' Stores what the window's boxes hold under the options the program reads, and has each
    ''' option page that was shown save its own. A next number is only written when its Apply box
    ''' is ticked; numbers are kept as their value (text that is no number counts as 0).
    ''' </summary>
    Sub SaveData()
        '-----------------------------------------------------------------------------------------
        '           General
        '-----------------------------------------------------------------------------------------
        AppOptions.SetOption("max_locate_docs", CStr(CInt(spinMaxDocs.Value)))
        AppOptions.SetOption("resource_path", txtResourcePath.Text.Trim)
        _SetYesNo("auto_login", chkAutoLogin.Checked)
        _SetYesNo("show_user_in_title", chkShowUserInTitle.Checked)
        _SetYesNo("show_dept_in_title", chkShowDeptInTitle.Checked)
        _SetYesNo("AllowFutureDates", chkAllowFutureDates.Checked)
        _SetYesNo("use_long_time_format", chkTimeFormat.Checked)
        _SetYesNo("capitalize_ocr", CapitalizeOCRCheckBox.Checked)
        _SetYesNo("caps_lock_on", SetCapsOnCheckBox.Checked)

        AppOptions.SetOption("county_name", txtCountyName.Text)
        AppOptions.SetOption("county_number", txtCountyNumber.Text)
        AppOptions.SetOption("county_seat", txtCountySeat.Text)
        AppOptions.SetOption("clerk_name", txtClerkName.Text)
        AppOptions.SetOption("office_name", txtOfficeName.Text)
        AppOptions.SetOption("office_add1", txtAddress1.Text)
        AppOptions.SetOption("office_add2", txtAddress2.Text)
        AppOptions.SetOption("office_city", txtCity.Text)
        AppOptions.SetOption("office_state", txtState.Text)
        AppOptions.SetOption("office_zip", txtZip.Text)
        AppOptions.SetOption("office_phone", txtPhone.Text)
        AppOptions.SetOption("office_email", txtEmail.Text)
        AppOptions.SetOption("office_website", TextBoxOfficeWebsite.Text)

        AppOptions.SetOption("batch_scanning_label", If(radBatchScanningLabelPerDocument.Checked, "document", "page"))
        iDocDatesGrid.EndEdit()
        AppOptions.SetOption("iDoc_dates", _iDocDates.ToXML())

        _SetYesNo("use_email_disclaimer", EmailDisclaimerCheckBox.Checked)
        AppOptions.SetOption("email_disclaimer", EmailDisclaimerTextBox.Text)
        AppOptions.SetOption("email_default_subject", EmailDefaultSubjectTextBox.Text)
        AppOptions.SetOption("email_default_body", EmailDefaultBodyTextBox.Text)
        _SetYesNo("watermark_default", IncludeDefaultWatermarkCheckBox.Checked)
        AppOptions.SetOption("watermark_text", WatermarkTextTextBox.Text)
        AppOptions.SetOption("receipt_email_default_subject", ReceiptEmailSubjectTextBox.Text)
        AppOptions.SetOption("receipt_email_default_body", ReceiptEmailBodyTextBox.Text)
        _SetYesNo("custom1_gov_lots", GeneralCustom1GovLotsCheckBox.Checked)
        _SetYesNo("hide_rural_lot_search", HideRuralLotSearchCheckBox.Checked)
        SaveLegalSearchGroups()

        AppOptions.SetOption("ea_service_type", If(RadioButtonOrion.Checked, "Orion", "Eagle"))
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
        _SetYesNo("use_receipt_session_timeout", chkReceiptSessionTimeout.Checked)
        AppOptions.SetOption("receipt_session_timeout", CStr(Val(txtReceiptSessionTimeout.Text)))
        _SetYesNo("use_poa_sequence", chkPOASequence.Checked)
        _SetYesNo("use_receipt_tracking_number", chkTrackSuspendedReceipts.Checked)
        If ReceiptApplyNextReceiptNumberCheckBox.Checked Then AppOptions.SetOption("next_receipt_number", CStr(Val(txtNextAvailReceiptNumber.Text)))
        If ReceiptApplyNextPoaNumberCheckBox.Checked Then AppOptions.SetOption("next_poa_number", CStr(Val(txtNextAvailPOANumber.Text)))
        If ReceiptApplyNextTrackingNumberCheckBox.Checked Then AppOptions.SetOption("next_receipt_tracking_number", CStr(Val(txtNextAvailableTrackingNumber.Text)))
        AppOptions.SetOption("receipting_time_offset", CStr(Val(txtRecTimeOffset.Text)))
        AppOptions.SetOption("pay_order_inst", _SelectedValue(cboPayOrderInstrument))
        UpdatePayOrderKey()
        _SetYesNo("default_receiptdate", cboDateTimeDefaults.SelectedIndex = 1)
        _SetYesNo("default_receipttime", cboDateTimeDefaults.SelectedIndex = 2)
        _SetYesNo("receipttime_on_save", cboDateTimeDefaults.SelectedIndex = 3)
        _SetYesNo("allow_private_fee_items", CheckBoxAllowPrivateFeeItems.Checked)
        _SetYesNo("rec_show_fee_item_detail_builtin", CheckBoxShowFeeItemDetailOnBuiltInReceipts.Checked)
        AppOptions.SetOption("endorsement_text", ReceiptEndorsementTextBox.Text)
        AppOptions.SetOption("received_stamp_text", ReceivedStampTextBox.Text)

        _SetYesNo("change_instrument", radChange.Checked)
        AppOptions.SetOption("change_instrument_id", _SelectedValue(cboInstrumentType))
        AppOptions.SetOption("change_instrument_pages", CStr(Val(txtIndexedPages.Text)))
        _SetYesNo("void_item_prompt", radPrompt.Checked)

        '-----------------------------------------------------------------------------------------
        '           Indexing
        '-----------------------------------------------------------------------------------------
        _SetYesNo("auto_enter_parties_from_codes", chkAutoEnterPartiesFromCodes.Checked)
        _SetYesNo("warn_duplegal", chkWarnDuplicateLegal.Checked)
        _SetYesNo("warn_duprelating", chkWarnDuplicateRelating.Checked)
        _SetYesNo("warn_duplicate_record_time", chkWarnDuplicateRecordTime.Checked)
        _SetYesNo("allow_duplicate_direct_index_times", chkAllowDuplicateDirectIndexTimes.Checked)
        If _userDefinedInstrumentExceptions IsNot Nothing Then
            AppOptions.SetOption("instrument_exceptions", String.Join(",", _userDefinedInstrumentExceptions.Select(Function(i) i.ID)))
        End If
        _SetYesNo("warn_page_count_mismatch", chkWarnPageCountMismatch.Checked)
        _SetYesNo("warn_no_doc_date", chkWarnOnNoDocDate.Checked)
        _SetYesNo("warn_citynosubdivision", chkWarnSubdivision.Checked)
        _SetYesNo("warn_nocitytrs", chkWarnNoCityTRS.Checked)

        AppOptions.SetOption("assessor_tab_label", txtAssessorTabLabel.Text)
        AppOptions.SetOption("assessor_number_mask", txtAssessorNumberMask.Text)
        _SetYesNo("pad_assessor_number", chkPadAssessorNumber.Checked)
        AppOptions.SetOption("assessor_pad_length", CStr(Val(txtPadLength.Text)))
        AppOptions.SetOption("webfusion_url", txtWebfusionURL.Text)

        _SetYesNo("req_fee_structure", chkFeeStructure.Checked)
        _SetYesNo("req_inst_code", chkInstCode.Checked)
        _SetYesNo("req_book_type", chkBookType.Checked)
        _SetYesNo("req_ext_field_set", chkExtFieldSet.Checked)
        _SetYesNo("req_workflow_schema", chkWorkflow.Checked)

        _SetYesNo("default_main_tab", chkShowMain.Checked)
        _SetYesNo("default_fees_tab", chkShowFees.Checked)
        _SetYesNo("default_relating_tab", chkShowRelating.Checked)
        _SetYesNo("default_legals_tab", chkShowLegals.Checked)
        _SetYesNo("default_ext_tab", chkShowExtended.Checked)
        _SetYesNo("default_assessor_tab", chkShowAssessor.Checked)
        _SetYesNo("default_collateral_tab", chkShowCollateral.Checked)

        _SetYesNo("di_workflow_bypass", chkWorkflowBypass.Checked)
        _SetYesNo("di_print_labels", chkDIPrintLabels.Checked)
        AppOptions.SetOption("di_record_time", If(radDIRecTimeNow.Checked, "now", If(radDIDefaultRecTime.Checked, "value", "none")))
        AppOptions.SetOption("di_default_record_time", txtDefaultRecTime.Text)

        _SetYesNo("lgl_subdiv_only", radSubOnly.Checked)
        _SetYesNo("lgl_verify_block_lot", chkVerifyLotsAndBlocks.Checked)
        _SetYesNo("use_metes", radLegalModeMetes.Checked)
        _SetYesNo("use_trs_prefix", chkUseTRSPrefix.Checked)
        _SetYesNo("use_trs_suffix", chkUseTRSSuffix.Checked)
        _SetYesNo("use_str", chkUseSTR.Checked)
        _SetYesNo("allow_adding_trs", chkAllowAddingTRS.Checked)
        _SetYesNo("allow_qqq_descriptions", chkAllowQQQDescriptions.Checked)

        _SetYesNo("show_custom1", chkDisplayLegal1.Checked)
        _SetYesNo("show_custom2", chkDisplayLegal2.Checked)
        _SetYesNo("show_custom3", chkDisplayLegal3.Checked)
        AppOptions.SetOption("legal_custom1_label", txtCustom1Label.Text)
        AppOptions.SetOption("legal_custom2_label", txtCustom2Label.Text)
        AppOptions.SetOption("legal_custom3_label", txtCustom3Label.Text)

        AppOptions.SetOption("max_twp_digits", CStr(Val(txtTwpDigits.Text)))
        AppOptions.SetOption("max_rge_digits", CStr(Val(txtRgeDigits.Text)))

        AppOptions.SetOption("book_label", BookLabelTextEdit.Text)
        AppOptions.SetOption("page_label", PageLabelTextEdit.Text)
        AppOptions.SetOption("show_volcert", IndexVolCertCheckBox.Checked.ToString())
        AppOptions.SetOption("volcert_display", VolCertDisplayTextEdit.Text)

        _SetYesNo("legal_page_recall", LegalPageRecallCheckBox.Checked)
        _SetYesNo("legal_hold_only_citysub_trs", LegalHoldOnlyCitySubTrsCheckBox.Checked)
        _SetYesNo("set_indexing_focus", SetIndexingFocusCheckBox.Checked)
        _SetYesNo("skip_while_direct_indexing", SkipWhileDirectIndexingCheckBox.Checked)
        Dim fieldOptionService As New Services.FieldOptionService(SqlConnectionString)
        fieldOptionService.SaveFieldOptions(_fieldOptions)

        '-----------------------------------------------------------------------------------------
        '           PT-55 and deed classes
        '-----------------------------------------------------------------------------------------
        AppOptions.SetOption("PT55_format", txtFormat.Text)
        If Pt55ApplyNextIncrementalCheckBox.Checked Then AppOptions.SetOption("PT55_next_incremental", CStr(Val(txtSequence.Text)))
        _SetYesNo("PT55_docnotes_memo", chkDocNotes.Checked)
        AppOptions.SetOption("PT55LegalFormat", txtLegalFormat.Text)
        AppOptions.SetOption("PT55_lbl_lot", txtLotHeader.Text)
        AppOptions.SetOption("PT55_lbl_block", txtBlockHeader.Text)
        AppOptions.SetOption("PT55_lbl_city", txtCityHeader.Text)
        AppOptions.SetOption("PT55_lbl_sub", txtSubHeader.Text)
        AppOptions.SetOption("PT55_lbl_twp", txtTwpHeader.Text)
        AppOptions.SetOption("PT55_lbl_rge", txtRgeHeader.Text)
        AppOptions.SetOption("PT55_lbl_sec", txtSecHeader.Text)
        AppOptions.SetOption("PT55_lbl_legal", txtLegalHeader.Text)
        AppOptions.SetOption("PT55_lbl_notes", txtNotesHeader.Text)
        AppOptions.SetOption("PT55_custom1_label", txtCustom1Header.Text)
        AppOptions.SetOption("PT55_custom2_label", txtCustom2Header.Text)
        AppOptions.SetOption("PT55_custom3_label", txtCustom3Header.Text)

        AppOptions.SetOption("deed_class_exempt", _SelectedValue(cboExempt))
        AppOptions.SetOption("deed_class_full", _SelectedValue(cboFullConsideration))
        AppOptions.SetOption("deed_class_a", _SelectedValue(cboScheduleA))
        AppOptions.SetOption("deed_class_bx", _SelectedValue(cboScheduleBx))
        AppOptions.SetOption("deed_class_exempt_mh", _SelectedValue(cboExemptMh))
        AppOptions.SetOption("deed_class_full_mh", _SelectedValue(cboFullConsiderationMh))
        AppOptions.SetOption("deed_class_a_mh", _SelectedValue(cboScheduleAmh))
        AppOptions.SetOption("deed_class_bmh", _SelectedValue(cboScheduleBmh))
        AppOptions.SetOption("bxAdditionalLegal", txtBxAdditionalDesc.Text)
        AppOptions.SetOption("bxLegalFormat", txtBxLegalFormat.Text)
        AppOptions.SetOption("bx_lbl_lot", txtBxLotHeader.Text)
        AppOptions.SetOption("bx_lbl_block", txtBxBlockHeader.Text)
        AppOptions.SetOption("bx_lbl_city", txtBxCityHeader.Text)
        AppOptions.SetOption("bx_lbl_sub", txtBxSubHeader.Text)
        AppOptions.SetOption("bx_lbl_twp", txtBxTwpHeader.Text)
        AppOptions.SetOption("bx_lbl_rge", txtBxRgeHeader.Text)
        AppOptions.SetOption("bx_lbl_sec", txtBxSecHeader.Text)
        AppOptions.SetOption("bx_lbl_legal", txtBxLegalHeader.Text)
        AppOptions.SetOption("bx_lbl_notes", txtBxNotesHeader.Text)

        '-----------------------------------------------------------------------------------------
        '           Report options
        '-----------------------------------------------------------------------------------------
        AppOptions.SetOption("fnr_disclaimer", txtFNRDisclaimer.Text)
        AppOptions.SetOption("cust_statement_memo", txtStatementMemo.Text)
        AppOptions.SetOption("locate_disclaimer", txtLocDisclaimer.Text)
        _SetYesNo("show_locate_disclaimer", chkShowLocDisclaimer.Checked)
        AppOptions.SetOption("lien_disclaimer", txtLienDisclaimer.Text)
        _SetYesNo("show_lien_disclaimer", chkShowLienDisclaimer.Checked)
        AppOptions.SetOption("default_doc_label", _LabelPath(cboDefaultDocLabel.SelectedIndex))
        AppOptions.SetOption("default_return_Label", _LabelPath(cboDefaultReturnLabel.SelectedIndex))
        _SetYesNo("send_label_size", chkSendLabelSize.Checked)
        _SaveRevenueSummaryReportOptions()

        '-----------------------------------------------------------------------------------------
        '           The option pages that were shown
        '-----------------------------------------------------------------------------------------
        If _mortgageRegistrationLoaded Then MortgageRegistrationsOptionControl1.Save()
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
        Dim month As String = If(holiday.Month.GetValueOrDefault() >= 1 AndAlso holiday.Month.Value <= 12, MonthName(holiday.Month.Value), "")
        If holiday.Day.GetValueOrDefault() > 0 Then Return month & " " & holiday.Day.Value
        If Not holiday.Week.HasValue OrElse Not holiday.DayOfWeek.HasValue Then Return month
        Dim week As String = {"First", "Second", "Third", "Fourth", "Last"}(Math.Min(Math.Max(holiday.Week.Value, 1), 5) - 1)
        Return week & " " & WeekdayName(holiday.DayOfWeek.Value, False, FirstDayOfWeek.Sunday) & " of " & month
    End Function

    Private Shared Function _IsYes(ByVal key As String) As Boolean
        Return AppOptions.GetOption(key) = "yes"
    End Function

    Private Shared Sub _SetYesNo(ByVal key As String, ByVal value As Boolean)
        AppOptions.SetOption(key, If(value, "yes", "no"))
    End Sub

    ''' <summary>Selects the item of a list of NameValuePairs that holds the value (an ID).</summary>
    Private Shared Sub _SelectValue(ByVal combo As ComboBox, ByVal value As String)
        For Each item In combo.Items
            If TypeOf item Is NameValuePair AndAlso CType(item, NameValuePair).Value = value Then combo.SelectedItem = item
        Next
    End Sub

    ''' <summary>The value (an ID) of the NameValuePair chosen; empty for the blank entry.</summary>
    Private Shared Function _SelectedValue(ByVal combo As ComboBox) As String
        Return If(TypeOf combo.SelectedItem Is NameValuePair, CType(combo.SelectedItem, NameValuePair).Value, "")
    End Function

    ''' <summary>
    ''' The place in the label lists of the label kept (its file, by name); 0, the blank entry, when
    ''' it is none of them.
    ''' </summary>
    Private Function _LabelIndex(ByVal stored As String) As Integer
        If stored = "" Then Return 0
        For i = 1 To mLabels.Count
            If LabelController.GetFileNameFromPath(CType(mLabels(i), NameValuePair).Value, True).Equals(LabelController.GetFileNameFromPath(stored, True), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return 0
    End Function

    ''' <summary>The file of the label at this place in the label lists; empty for the blank entry.</summary>
    Private Function _LabelPath(ByVal index As Integer) As String
        Return If(index >= 1 AndAlso index <= mLabels.Count, CType(mLabels(index), NameValuePair).Value, "")
    End Function

End Class
End Namespace
