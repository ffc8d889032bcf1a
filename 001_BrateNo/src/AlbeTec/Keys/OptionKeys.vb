' Gathers, as string constants, the key names of application-wide options, so each option's key is
' spelled in one place and callers refer to it by constant instead of literal text. Keys fall
' loosely into families by value prefix, such as ea_service_, license_, PT55_, rpt_rev_summary_
' and titles_, and several numbered series run in parallel by index. Two constants here hold the
' same string, and several constant names do not match the wording of their values.
Namespace AlbeTec.Keys
''' <summary>
''' Key values used in Application Options (All users that use a single Database)
''' </summary>
Public Module OptionKeys

    ''' <summary>
    ''' Because these are Const fields, their text is copied into calling code when it is compiled,
    ''' so a changed value reaches other assemblies only after they are rebuilt as well.
    ''' </summary>
    Public Const AddLabelsToAddedPagesInRecorderQueue As String = "erec_add_labels_to_added_pages_in_recorder"
    Public Const AllowPrivateFeeItems As String = "allow_private_fee_items"
    ''' <summary>
    ''' Shares the ea_service_ prefix with the EagleService credential keys and the two
    ''' include-images keys below, even though its constant name starts with Assessor.
    ''' </summary>
    Public Const AssessorServiceType As String = "ea_service_type"
    Public Const AssessorSortPopulated As String = "assessor_sort_populated"
    Public Const AssessorTabLabel As String = "assessor_tab_label"
    Public Const BookLabel As String = "book_label"
    ''' <summary>
    ''' The value keeps a birthdeath_ prefix even though the constant names only the birth
    ''' department.
    ''' </summary>
    Public Const BirthDepartmentId As String = "birthdeath_birthdepartment"
    Public Const BusinessRegistrationInstrumentId As String = "business_registration_instrumentid"
    ''' <summary>
    ''' The constant name and its value put the words in a different order; lookups go by the value,
    ''' widget_generalinfo_richtext.
    ''' </summary>
    Public Const GeneralInfoWidgetRichText As String = "widget_generalinfo_richtext"
    Public Const ClerkName As String = "clerk_name"
    Public Const CountyName As String = "county_name"
    Public Const CountyNumber As String = "county_number"
    Public Const CountySeat As String = "county_seat"
    Public Const CurrentYear As String = "current_year"
    Public Const DefaultEmailBody As String = "email_default_body"
    Public Const DefaultEmailSubject As String = "email_default_subject"
    Public Const DADSExportVetNameSource As String = "dads_export_vet_name_source"
    ''' <summary>
    ''' Belongs to a req_ family with the four InstrumentRequires keys further down; the values use
    ''' short forms such as inst and ext that the constant names spell out.
    ''' </summary>
    Public Const DepartmentInstrumentRequiresFeeStructure As String = "req_fee_structure"
    Public Const EagleServiceUsername As String = "ea_service_username"
    Public Const EagleServicePassword As String = "ea_service_password"
    Public Const EagleServiceURL As String = "ea_service_url"
    Public Const EmailDisclaimer As String = "email_disclaimer"
    Public Const EmailsIncludesDisclaimer As String = "use_email_disclaimer"
    ''' <summary>
    ''' Unlike most values here this one is mixed case; any edit to it, casing included, produces a
    ''' different key string.
    ''' </summary>
    Public Const ERecordingInsertBlankPageAtBeginningOrEnd As String = "eRecording_BlankPageInFrontOrBack"
    Public Const ERecordingGovernmentToGovernmentNextPackageNumber As String = "next_G2G_package_number"
    Public Const ERecordingGovernmentToGovernmentResponseFolder As String = "er_g2g_response_folder"
    Public Const ExportProfilesEncrypted As String = "Export_Profiles_Encrypted"
    Public Const FeeAndReceptionReportDisclaimer As String = "fnr_disclaimer"
    Public Const FeeInputSVQDepartment As String = "fee_input_svq_dept"
    Public Const FeeInputSVQInstrument As String = "fee_input_svq_instrument"
    Public Const iDocDates As String = "iDoc_dates"
    Public Const iDocSyncPluginVersion As String = "iDocSyncPlugin_Version"
    Public Const IncludeImagesWhenSendingDocumentsToAssessorSystem As String = "ea_service_include_images"
    Public Const IncludePrivateImagesWhenSendingDocumentsToAssessorSystem As String = "ea_service_include_private_images"
    Public Const InstrumentRequiresBookType As String = "req_book_type"
    Public Const InstrumentRequiresExtendedFieldSet As String = "req_ext_field_set"
    Public Const InstrumentRequiresInstrumentCode As String = "req_inst_code"
    Public Const InstrumentRequiresWorkflowSchema As String = "req_workflow_schema"
    ''' <summary>
    ''' These three sync keys differ only in the hi and from_idoc_sync_plugin parts of their values,
    ''' so a slip in one could make it equal a neighbour; as written all three are distinct.
    ''' </summary>
    Public Const LastiDocSync As String = "last_idoc_sync"
    Public Const LastiDocSyncFromiDocSyncPlugin As String = "last_idoc_sync_from_idoc_sync_plugin"
    Public Const LastHIiDocSyncFromiDocSyncPlugin As String = "last_hi_idoc_sync_from_idoc_sync_plugin"
    ''' <summary>
    ''' The constant says Update, but the stored key ends in _export; only the value matters to a
    ''' lookup.
    ''' </summary>
    Public Const LastDALDADEXUpdate As String = "last_daldadex_export"
    ''' <summary>
    ''' The three label keys pair by number with the AllowRange keys and the ShowLegalsCustomLabel
    ''' keys, so custom field 2, for example, uses legal_custom2_label, legal_custom2_allow_range
    ''' and show_custom2.
    ''' </summary>
    Public Const LegalCustomLabel1 As String = "legal_custom1_label"
    Public Const LegalCustomLabel2 As String = "legal_custom2_label"
    Public Const LegalCustomLabel3 As String = "legal_custom3_label"
    Public Const LegalCustom1AllowRange As String = "legal_custom1_allow_range"
    Public Const LegalCustom2AllowRange As String = "legal_custom2_allow_range"
    Public Const LegalCustom3AllowRange As String = "legal_custom3_allow_range"
    Public Const LegalSubdivisionOnly As String = "lgl_subdiv_only"
    ''' <summary>
    ''' Most marriage keys use the license_ prefix; this one alone keeps marriage_ in its value.
    ''' </summary>
    Public Const MarriageExportDateUpdated As String = "marriage_export_date_updated"
    Public Const MarriageExportImages As String = "license_export_images"
    Public Const MarriageExportOnlyRecordedLicenses As String = "license_export_only_recorded"
    Public Const MarriageLicenseIssuingCounty As String = "license_issuing_county"
    ''' <summary>
    ''' Named as a state, but stored under license_control_type; anything reading the option uses
    ''' that value.
    ''' </summary>
    Public Const MarriageLicenseState As String = "license_control_type"
    Public Const MarriageSkipExportValidation As String = "license_export_skip_validation"
    Public Const MarriageExportPassword As String = "license_export_password"
    Public Const MarriageResetIncrementalAtYearStart As String = "license_reset_incremental_yearly"
    ''' <summary>
    ''' Stored under max_locate_docs, so the value does not repeat the constant's wording.
    ''' </summary>
    Public Const MaximumDocumentsToDisplay As String = "max_locate_docs"
    ''' <summary>
    ''' Range and township lengths use the abbreviations rge and twp, the same ones used in the PT55
    ''' label keys below.
    ''' </summary>
    Public Const MaximumRangeLength As String = "max_rge_digits"
    Public Const MaximumTownshipLength As String = "max_twp_digits"
    Public Const NextReceiptNumber As String = "next_receipt_number"
    Public Const OfficeCity As String = "office_city"
    Public Const OfficeState As String = "office_state"
    Public Const OfficeStreetAddress1 As String = "office_add1"
    Public Const OfficeStreetAddress2 As String = "office_add2"
    Public Const OFficeZip As String = "office_zip"
    Public Const OfficeEmail As String = "office_email"
    Public Const OfficeWebsite As String = "office_website"
    Public Const OfficeName As String = "office_name"
    Public Const OptionPasswordsEncrypted As String = "option_passwords_encrypted"
    Public Const OrionServiceSiteID As String = "orion_service_siteid"
    Public Const OrionServiceUserID As String = "orion_service_userid"
    Public Const OrionServiceURL As String = "orion_service_url"
    Public Const PageLabel As String = "page_label"
    Public Const PayOrderInstrument As String = "pay_order_inst"
    ''' <summary>
    ''' Most PT55 label keys share the PT55_lbl_ prefix; PT55LegalFormat and the three
    ''' PT55_customN_label keys follow other patterns and must be kept exactly as written.
    ''' </summary>
    Public Const PT55LotLabel As String = "PT55_lbl_lot"
    Public Const PT55BlockLabel As String = "PT55_lbl_block"
    Public Const PT55SubdivisionLabel As String = "PT55_lbl_sub"
    Public Const PT55CityLabel As String = "PT55_lbl_city"
    Public Const PT55TownshipLabel As String = "PT55_lbl_twp"
    Public Const PT55SectionLabel As String = "PT55_lbl_sec"
    Public Const PT55RangeLabel As String = "PT55_lbl_rge"
    Public Const PT55LegalFormat As String = "PT55LegalFormat"
    Public Const PT55LegalLabel As String = "PT55_lbl_legal"
    Public Const PT55Custom1Label As String = "PT55_custom1_label"
    Public Const PT55Custom2Label As String = "PT55_custom2_label"
    Public Const PT55Custom3Label As String = "PT55_custom3_label"
    Public Const PT55NotesLabel As String = "PT55_lbl_notes"
    ''' <summary>
    ''' Its value ends in _reset_incremental_yearly, like MarriageResetIncrementalAtYearStart; only
    ''' the PT55_ and license_ prefixes tell the two keys apart.
    ''' </summary>
    Public Const PT55ResetIncremental As String = "PT55_reset_incremental_yearly"
    Public Const PublicPrintingDepartment As String = "public_printing_department"
    Public Const PublicPrintingInstrument As String = "public_printing_instrument"
    Public Const ResourcePath As String = "resource_path"
    ''' <summary>
    ''' Subtotal names and formulas pair by their trailing digit, 1 to 5; for example, subtotal 3 is
    ''' named by rpt_rev_summary_label_3 and pairs with rpt_rev_summary_formula_3.
    ''' </summary>
    Public Const RevenueSummaryReportSubtotal1Name As String = "rpt_rev_summary_label_1"
    Public Const RevenueSummaryReportSubtotal2Name As String = "rpt_rev_summary_label_2"
    Public Const RevenueSummaryReportSubtotal3Name As String = "rpt_rev_summary_label_3"
    Public Const RevenueSummaryReportSubtotal4Name As String = "rpt_rev_summary_label_4"
    Public Const RevenueSummaryReportSubtotal5Name As String = "rpt_rev_summary_label_5"
    Public Const RevenueSummaryReportFormula1 As String = "rpt_rev_summary_formula_1"
    Public Const RevenueSummaryReportFormula2 As String = "rpt_rev_summary_formula_2"
    Public Const RevenueSummaryReportFormula3 As String = "rpt_rev_summary_formula_3"
    Public Const RevenueSummaryReportFormula4 As String = "rpt_rev_summary_formula_4"
    Public Const RevenueSummaryReportFormula5 As String = "rpt_rev_summary_formula_5"
    Public Const RevenueSummaryReportTitle As String = "rpt_rev_summary_title"
    Public Const RevenueSummaryCertificationOfficeName As String = "rpt_rev_summary_certification_office"
    ''' <summary>
    ''' The value rpt_rev_summary_certification is itself the start of the certification office
    ''' key's value, so any code matching keys by prefix would find both.
    ''' </summary>
    Public Const RevenueSummaryReportShowCertification As String = "rpt_rev_summary_certification"
    Public Const RevenueSummaryReportShowNumberOfPages As String = "rpt_rev_summary_show_page_count"
    Public Const RevenueSummaryReportShowNumberOfInstruments As String = "rpt_rev_summary_show_instrument_count"
    Public Const SearchResultsGridPageSize As String = "page_size_search_results_grid"
    Public Const SetReceiptDateTimeOnOpen As String = "default_receipttime"
    Public Const SetReceiptDateTimeOnSave As String = "receipttime_on_save"
    Public Const ShowFeeItemDetailOnBuiltinReceipts As String = "rec_show_fee_item_detail_builtin"
    ''' <summary>
    ''' Although named for the time, this key is default_receiptdate, one word away from
    ''' default_receipttime, which SetReceiptDateTimeOnOpen uses.
    ''' </summary>
    Public Const SetReceiptTimeToBlank As String = "default_receiptdate"
    ''' <summary>
    ''' The tab keys from here to ShowRelatingTabDefault each store default_ followed by a short tab
    ''' name, such as ext for the extended fields tab.
    ''' </summary>
    Public Const ShowAssessorTabDefault As String = "default_assessor_tab"
    Public Const ShowCollateralTabDefault As String = "default_collateral_tab"
    Public Const ShowExtendedFieldsTabDefault As String = "default_ext_tab"
    Public Const ShowFeesTabDefault As String = "default_fees_tab"
    ''' <summary>
    ''' Numbered to match LegalCustomLabel1 to 3 above; the value show_custom1 drops the legal_
    ''' prefix.
    ''' </summary>
    Public Const ShowLegalsCustomLabel1 As String = "show_custom1"
    Public Const ShowLegalsCustomLabel2 As String = "show_custom2"
    Public Const ShowLegalsCustomLabel3 As String = "show_custom3"
    Public Const ShowLegalsTabDefault As String = "default_legals_tab"
    Public Const ShowMainTabDefault As String = "default_main_tab"
    Public Const ShowNotesTabDefault As String = "default_notes_tab"
    Public Const ShowRelatingTabDefault As String = "default_relating_tab"
    Public Const ShowVolumeCert As String = "show_volcert"
    ''' <summary>
    ''' The Titles keys mix two styles: some store the PascalCase constant name itself, while others
    ''' use lower-case titles_ values or, like TitlesLienDepartment, a different PascalCase string.
    ''' </summary>
    Public Const TitlesAutoNumberFormat As String = "TitlesAutoNumberFormat"
    Public Const TitlesCertificateSize As String = "TitlesCertificateSize"
    Public Const TitlesDefaultBrandCodeId As String = "TitlesDefaultBrandCodeId"
    Public Const TitlesFTPDirectory As String = "TitlesFTPDirectory"
    Public Const TitlesFTPPassword As String = "TitlesFTPPassword"
    Public Const TitlesFTPServer As String = "TitlesFTPServer"
    Public Const TitlesFTPUsername As String = "TitlesFTPUsername"
    Public Const TitlesLienExpirationCalcMethod As String = "titles_expiration_calc_method"
    Public Const TitlesLienDepartment As String = "TitlesRecordedLienDepartment"
    ''' <summary>
    ''' Four line-format keys numbered 1 to 4, each value matching its constant name exactly.
    ''' </summary>
    Public Const TitlesLienLine1Format As String = "TitlesLienLine1Format"
    Public Const TitlesLienLine2Format As String = "TitlesLienLine2Format"
    Public Const TitlesLienLine3Format As String = "TitlesLienLine3Format"
    Public Const TitlesLienLine4Format As String = "TitlesLienLine4Format"
    ''' <summary>
    ''' Stored under titles_expiration_date, a shorter string than the constant name.
    ''' </summary>
    Public Const TitlesLienYearExpirationDateIncrement As String = "titles_expiration_date"
    Public Const TitlesNextAutoNumber As String = "TitlesNextAutoNumber"
    Public Const TitlesRecordLienHolderAsDebtor As String = "TitlesRecordLienHolderAsDebtor"
    Public Const TitlesRequireFactoryPrice As String = "titles_require_factory_price"
    Public Const TitlesRequireFourDigitYear As String = "titles_require_four_digit_year"
    Public Const TitlesRequireHull As String = "titles_require_hull"
    Public Const TitlesRequireOwnerAddress As String = "titles_require_owner_address"
    Public Const TitlesRequireOwnerName As String = "titles_require_owner_name"
    Public Const TitlesRequirePropulsion As String = "titles_require_propulsion"
    Public Const TitlesRequireVessel As String = "titles_require_vessel"
    ''' <summary>
    ''' Holds use_str, the same string as UseSectionTownshipRangeOrder below, so both constants name
    ''' one and the same option key.
    ''' </summary>
    Public Const TitlesUseSectionTownshipRangeOrder As String = "use_str"
    Public Const TitlesVINTelligenceURL As String = "titles_vintelligence_url"
    Public Const TitlesVINTelligenceUsername As String = "titles_vintelligence_username"
    Public Const TitlesVINTelligencePassword As String = "titles_vintelligence_password"
    ''' <summary>
    ''' The value mixes cases, torrens_AutoDocumentIndexing, while the other two Torrens keys are
    ''' all lower case.
    ''' </summary>
    Public Const TorrensAutoDocIndexing As String = "torrens_AutoDocumentIndexing"
    Public Const TempLogFileNmae As String = "temp_log_filename"
    Public Const TorrensNextNumber As String = "torrens_nextnumber"
    Public Const TorrensFormat As String = "torrens_format"
    Public Const UNCInstallPath As String = "UNC_Install_Path"
    Public Const UseDocumentNotesAsPT55Label As String = "PT55_docnotes_memo"
    Public Const UseLongTimeFormat As String = "use_long_time_format"
    Public Const UseMarriageNumberForDocumentNumber As String = "use_marriage_number_for_document_number"
    Public Const UseMetesAndBounds As String = "use_metes"
    ''' <summary>
    ''' Prefix and suffix are separate keys, use_trs_prefix and use_trs_suffix, so each has its own
    ''' stored value.
    ''' </summary>
    Public Const UseTownshipRangeSectionPrefix As String = "use_trs_prefix"
    Public Const UseTownshipRangeSectionSuffix As String = "use_trs_suffix"
    ''' <summary>
    ''' Same value as TitlesUseSectionTownshipRangeOrder; editing only one of the two strings would
    ''' split them into separate keys.
    ''' </summary>
    Public Const UseSectionTownshipRangeOrder As String = "use_str"
    Public Const VolCertLabel As String = "volcert_display"
    Public Const WorkflowCheckoutTime As String = "wf_checkouttime"
    ''' <summary>
    ''' Both warning keys share the warn_duplicate_ prefix; trs here matches the abbreviation in the
    ''' use_trs_ keys.
    ''' </summary>
    Public Const WarnDuplicateParty As String = "warn_duplicate_party"
    Public Const WarnDuplicateTrs As String = "warn_duplicate_trs"

End Module
End Namespace
