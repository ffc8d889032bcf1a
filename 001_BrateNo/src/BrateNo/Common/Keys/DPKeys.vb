Namespace BrateNo.Common.Keys

    Namespace Security

#Region "Batch Scanning Keys"
        ''' <summary>
        ''' Permission keys for the batch scanning option buttons. An access check looks up the
        ''' string value, not the constant name. Renaming a constant is harmless, but changing a
        ''' string detaches it from any right already granted under the old one.
        ''' </summary>
        Public Module BatchScanningKeys
            ''' <summary>
            ''' Access key that enables Process Batch Scan with Previous Images Option Button
            ''' </summary>
            Public Const ProcessBatchWithPreviousImages As String = "batch_scan_previous_images"

            ''' <summary>
            ''' Access key that enables Process Batch Scan with Erase Option Button
            ''' </summary>
            Public Const BatchScanningAllowErase As String = "batch_scan_allow_erase"

            ''' <summary>
            ''' Access key that enables Process Batch Scan with Lighten/Darken Option Button
            ''' </summary>
            Public Const BatchScanningAllowLightenDarken As String = "batch_scan_allow_brightendarken"

        End Module
#End Region
#Region "Receipting Keys"
        ''' <summary>
        ''' Receipting rights. Per its description, AccessReceipts alone leaves the module view-only
        ''' when AddReceipts is denied. Voiding adjustments uses two keys, one for the user's own
        ''' adjustments and one for other users'.
        ''' </summary>
        Public Module ReceiptingKeys
            ''' <summary>
            ''' Grants access to add receipts
            ''' </summary>
            Public Const AddReceipts As String = "rec_add"

            ''' <summary>
            ''' Grants general access to the receipting module (view only if adding receipts is denied).
            ''' </summary>
            Public Const AccessReceipts As String = "rec_access"

            ''' <summary>
            ''' Determine is the datetime stamp "Received" is enabled for the user.
            ''' </summary>
            Public Const AccessReceivedDateTimeStamp As String = "access_received_stamp"

            ''' <summary>
            ''' Grants access to the add receipt adjustment button.
            ''' </summary>
            Public Const AddAdjustment As String = "adj_add"

            ''' <summary>
            ''' Grants access to the suspend receipt button.
            ''' </summary>
            Public Const AddSuspendedReceipt As String = "rec_suspend"

            ''' <summary>
            ''' Grants access to the void other user's receipt adjustments.
            ''' </summary>
            Public Const VoidOthersAdjustments As String = "adj_void_otheruser"

            ''' <summary>
            ''' Grants access to the void own adjustments.
            ''' </summary>
            Public Const VoidOwnAdjustments As String = "adj_void_own"

            ''' <summary>
            ''' Grants access to the delete suspended receipt button.
            ''' </summary>
            Public Const DeleteSuspendedReceipt As String = "rec_delete_suspended"

            ''' <summary>
            ''' Right to export the receipt grid. The document, marriage license, business
            ''' registration and eRequest grids each have their own export key.
            ''' </summary>
            Public Const ExportReceiptGrid = "rec_grid_export"
        End Module
#End Region
#Region "eRequest Keys"
        ''' <summary>
        ''' Mixes a right with per-user option values. Per AccessERequests, record creation also
        ''' needs the customer-specific username stored under ERequestUsername.
        ''' </summary>
        Public Module eRequestKeys

            ''' <summary>
            ''' Access key to enable eRequest record creation for customer, requires customer specific username in User Options
            ''' </summary>
            Public Const AccessERequests = "erequests_access"

            ''' <summary>
            ''' User option holding the customer-specific eRequest username that AccessERequests
            ''' depends on.
            ''' </summary>
            Public Const ERequestUsername = "erequests_username"

            ''' <summary>
            ''' Read together with ERequestUsername as one credential pair.
            ''' </summary>
            Public Const ERequestPassword = "erequests_password"

            Public Const CanExportRequestGrid = "erequests_export_erequest_grid"

        End Module
#End Region
#Region "Document Keys"
        ''' <summary>
        ''' Document rights. Non-validated documents, non-validated images, restricted documents,
        ''' private images and private fee items each have a separate view key. Granting one
        ''' therefore does not carry the others.
        ''' </summary>
        Public Module DocumentKeys

            ''' <summary>
            ''' Access key to enable standard document access (add, edit, etc.)
            ''' </summary>
            Public Const AccessDocuments As String = "doc_access"

            ''' <summary>
            ''' Specifies if user is allowed to edit document information, in compliance with workstation options and state.
            ''' </summary>
            Public Const EditDocument As String = "doc_edit"

            ''' <summary>
            ''' Grants access to the direct indexing feature.
            ''' </summary>
            Public Const AllowDirectIndexing As String = "direct_indexing"

            ''' <summary>
            ''' Grants access to My Workflow Statistics Report
            ''' </summary>
            Public Const MyWorkflowStatisticsReportAccess = "rep_myworkflow"

            ''' <summary>
            ''' Grants access to email images toolbar button
            ''' </summary>
            Public Const EmailImages = "email_images"

            Public Const PrintDocumentLabels As String = "print_doc_labels"

            ''' <summary>
            ''' Grants access to view internal notes on a station.
            ''' </summary>
            Public Const ViewInternalNotes As String = "documents_view_internal_notes"

            ''' <summary>
            ''' specifies if user can view non validated documents
            ''' </summary>
            Public Const ViewNonValidatedDocuments As String = "view_nonvalidated"

            ''' <summary>
            ''' specifies if user can view non validated images
            ''' </summary>
            Public Const ViewNonValidatedImages As String = "view_nonvalidated_images"

            ''' <summary>
            ''' specifies if user can view documents marked restricted filed
            ''' </summary>
            Public Const ViewRestrictedDocuments As String = "view_res"

            ''' <summary>
            ''' Specifies if user can view private fee items
            ''' </summary>
            Public Const ViewPrivateFeeItems As String = "view_private_fee_items"

            ''' <summary>
            ''' Specifies if user can view private images
            ''' </summary>
            Public Const ViewPrivateImages As String = "img_view_private"

            ''' <summary>
            ''' Allows a county to view or hide protected fields' values
            ''' </summary>
            Public Const AccessProtectedFields As String = "doc_access_protected_fields"

            Public Const ExportDocumentGrid = "doc_grid_export"

            ''' <summary>
            ''' The key string carries the rep_ prefix used by report rights, as
            ''' MyWorkflowStatisticsReportAccess does, though it sits among the document rights.
            ''' </summary>
            Public Const DeletePT55Access = "rep_delete_pt55"

            ''' <summary>
            ''' Right that governs showing party addresses in documents.
            ''' </summary>
            Public Const AllowShowPartyAddresses As String = "doc_allow_show_party_addresses"

            ''' <summary>
            ''' Allow the public to access API
            ''' </summary>
            Public Const AllowWebAPIAccess As String = "doc_AccessWebAPI"

            ''' <summary>
            ''' Allow access to image crop button
            ''' </summary>
            Public Const AllowCropImage As String = "image_allow_crop"

            ''' <summary>
            ''' Allow access to image erase button
            ''' </summary>
            Public Const AllowEraseImage As String = "image_allow_erase"

            ''' <summary>
            ''' Allow access to lighten and darken the image
            ''' </summary>
            Public Const AllowLightenDarkenImage As String = "documents_allow_brightendarken"


            ''' <summary>
            ''' The key string is mixed case, unlike its neighbours. Reference the constant rather
            ''' than retyping the string.
            ''' </summary>
            Public Const ShowTransparentRedactions As String = "ShowTransRedactions"

            ''' <summary>
            ''' Allow access to print forms from documents module
            ''' </summary>
            Public Const AllowPrintForms As String = "allow_print_forms"

        End Module
#End Region
#Region "Business Registration Keys"
        ''' <summary>
        ''' Business registration rights. The renewal designer and the forms designer are separate
        ''' keys from module access.
        ''' </summary>
        Public Module BusinessRegistrationKeys

            ''' <summary>
            ''' Grants access to view the business registration module
            ''' </summary>
            Public Const AccessBusinessRegistrations As String = "access_business_registration"

            ''' <summary>
            ''' Grants access to the renewal designer.
            ''' </summary>
            Public Const AccessRenewalDesigner As String = "access_business_renewal_designer"

            ''' <summary>
            ''' Grants access to the form designer.
            ''' </summary>
            Public Const AccessFormsDesigner As String = "access_business_forms_designer"

            ''' <summary>
            ''' Grants access to business registration grid export
            ''' </summary>
            Public Const ExportBusinessRegistrationGrid = "access_business_reg_grid_export"

        End Module
#End Region
#Region "Book Vault Keys"
        ''' <summary>
        ''' Book Vault rights. AddRecords, EditRecords, EditImages, ExportRecords, RemoveRecords and
        ''' ViewRestricted also exist in HistoricalIndexKeys. Module members are visible at
        ''' namespace level, so an unqualified reference with both in scope is ambiguous. Write
        ''' BookVaultKeys.AddRecords instead.
        ''' </summary>
        Public Module BookVaultKeys

            ''' <summary>
            ''' Grants access to view the book vault module.
            ''' </summary>
            Public Const AccessBookVault As String = "access_book_vault"

            ''' <summary>
            ''' Grants access to add records in Book Vault
            ''' </summary>
            Public Const AddRecords As String = "bv_add_records"

            ''' <summary>
            ''' Grants access to create documents in Book Vault
            ''' </summary>
            Public Const CreateDocuments As String = "bv_create_documents"

            ''' <summary>
            ''' Grants access to edit records in Book Vault
            ''' </summary>
            Public Const EditRecords As String = "bv_edit_records"

            ''' <summary>
            ''' Grants access to edit images in Book Vault
            ''' </summary>
            Public Const EditImages As String = "bv_edit_images"

            ''' <summary>
            ''' Grants access to export records in Book Vault
            ''' </summary>
            Public Const ExportRecords As String = "bv_export"

            ''' <summary>
            ''' Grants access to remove records in Book Vault
            ''' </summary>
            Public Const RemoveRecords As String = "bv_remove_records"

            ''' <summary>
            ''' Determines if the user can view restricted Book Vault data.
            ''' </summary>
            Public Const ViewRestricted As String = "view_restricted_book_vault"

            ''' <summary>
            ''' Grants access to view the inactive records
            ''' </summary>
            Public Const ViewInactive As String = "bv_view_inactivate_records"

        End Module
#End Region
#Region "Concealed Pistol License Keys"
        ''' <summary>
        ''' Holds only the designer right. No module access key for concealed pistol licenses is
        ''' defined here.
        ''' </summary>
        Public Module ConcealedPistolLicenseKeys

            ''' <summary>
            ''' Grants access to the license designer.
            ''' </summary>
            Public Const AccessLicenseDesigner As String = "access_concealed_pistol_designer"

        End Module
#End Region
#Region "Dashboard Keys"
        ''' <summary>
        ''' Dashboard rights. CurrentDashboardConfigurationKey stores a setting rather than an
        ''' access right, despite sitting among the permission keys.
        ''' </summary>
        Public Module DashboardKeys

#Region "Dashboard"
            ''' <summary>
            ''' User is able to edit and change the default dashboard of their county.
            ''' </summary>
            Public Const EditCountyDashboard = "dash_edit_default_dashboard"

            ''' <summary>
            ''' User is able to view county default dashboard.
            ''' </summary>
            Public Const ViewDefaultDashboard = "dash_view_default_dashboard"

            ''' <summary>
            ''' Stores the current dashboard configuration type.
            ''' </summary>
            Public Const CurrentDashboardConfigurationKey = "current_dash_config"

            ''' <summary>
            ''' User is able to edit and change the public dashboard.
            ''' </summary>
            Public Const EditPublicDashboard = "dash_edit_public_dashboard"

            ''' <summary>
            ''' User is able to view other user's shared dashboards.
            ''' </summary>
            Public Const ViewSharedDashboards = "dash_view_shared"

            ''' <summary>
            ''' User is able to add dashboard.
            ''' </summary>
            Public Const AddDashboard = "dash_add_dashboard"

#End Region

#Region "Widget Settings"
            ''' <summary>
            ''' User is able to view the RSS feed widget.
            ''' </summary>
            Public Const ViewNewsFeedWidget = "dash_view_rss_feed"

            ''' <summary>
            ''' Allow user to configure general info.
            ''' </summary>
            Public Const ConfigureGeneralInfoWidget = "dash_config_general"

            ''' <summary>
            ''' Contact info counterpart of ConfigureGeneralInfoWidget. The key string is
            ''' camel-cased at the end, so match it exactly.
            ''' </summary>
            Public Const ConfigureContactInfoWidget = "dash_config_contactInfo"
#End Region

#Region "findIt Widget Settings"
            ''' <summary>
            ''' User is able to maintain the findIt widget shortcuts.
            ''' </summary>
            Public Const MaintainFindItWidgetShortcuts = "dash_config_findit_shortcuts"

#End Region

        End Module
#End Region
#Region "Historical Index Keys"
        ''' <summary>
        ''' Historical Index rights. Several member names match BookVaultKeys, so qualify them with
        ''' HistoricalIndexKeys when both modules are in scope.
        ''' </summary>
        Public Module HistoricalIndexKeys

            ''' <summary>
            ''' Grants access to view the historical index module.
            ''' </summary>
            Public Const AccessHistoricalIndex As String = "access_historical_index"

            ''' <summary>
            ''' Grants access to add records in Historical Index
            ''' </summary>
            Public Const AddRecords As String = "hi_add_records"

            ''' <summary>
            ''' Grants access to edit records in Historical Index
            ''' </summary>
            Public Const EditRecords As String = "hi_edit_records"

            ''' <summary>
            ''' Grants access to export records in Historical Index
            ''' </summary>
            Public Const ExportRecords As String = "hi_export"

            ''' <summary>
            ''' Grants access to remove records in Historical Index
            ''' </summary>
            Public Const RemoveRecords As String = "hi_remove_records"

            ''' <summary>
            ''' Determines if the user can view restricted historical index data.
            ''' </summary>
            Public Const ViewRestricted As String = "view_restricted_historical_index"

            ''' <summary>
            ''' The image rights below are separate keys from the record rights above.
            ''' </summary>
            Public Const DeleteImages As String = "hi_delete_image"

            Public Const EditImages As String = "hi_edit_image"

            Public Const PrintImages As String = "hi_print_image"

            Public Const RedactImages As String = "hi_redact_image"

            ''' <summary>
            ''' Named EmailHIImages rather than EmailImages, so it stays distinct from
            ''' DocumentKeys.EmailImages when both modules are imported.
            ''' </summary>
            Public Const EmailHIImages As String = "hi_email_image"

        End Module
#End Region
#Region "Marriage License Keys"
        ''' <summary>
        ''' Marriage license rights. Export is split into three separate keys: the batch (group)
        ''' export, the single-license export and the grid export.
        ''' </summary>
        Public Module MarriageLicenseKeys

            ''' <summary>
            ''' Grants access to view the marriage license module
            ''' </summary>
            Public Const AccessMarriageLicenses As String = "ml_access"

            ''' <summary>
            ''' Grants access to the license forms designer.
            ''' </summary>
            Public Const AccessMarriageLicenseDesigner As String = "ml_license_designer"

            ''' <summary>
            ''' Grants access to the add license button.
            ''' </summary>
            Public Const AddLicense As String = "ml_add_license"

            ''' <summary>
            ''' Grants access to the delete license button.
            ''' </summary>
            Public Const DeleteMarriageLicense As String = "ml_delete_license"

            ''' <summary>
            ''' Grants access to the batch export available menu
            ''' </summary>
            Public Const ExportGroupMarriageLicense = "ml_export_group"

            ''' <summary>
            ''' Grants access to the individual license export button
            ''' </summary>
            Public Const ExportSingleMarriageLicense = "ml_export_single"

            ''' <summary>
            ''' Right to export the marriage license grid, separate from the license export rights
            ''' above.
            ''' </summary>
            Public Const ExportMarriageGrid = "ml_grid_export"

        End Module
#End Region
#Region "Public Printing Keys"
        ''' <summary>
        ''' Holds the one public printing right. Public printing options live in OptionKeys,
        ''' UserOptionKeys and WorkstationOptionKeys.
        ''' </summary>
        Public Module PublicPrintingKeys
            Public Const AccessManagement = "access_public_printing_management"
        End Module
#End Region
    End Namespace

#Region "MyDec Keys"
    ''' <summary>
    ''' These sit outside the Security namespace and are option keys, not rights. Per their
    ''' descriptions, MYDEC_USERNAME and MYDEC_PASSWORD are the user's values, while
    ''' MYDEC_MYDEC_USERNAME is the county's MyDec username.
    ''' </summary>
    Public Module MyDecKeys

        ''' <summary>
        ''' User's MyDec Username
        ''' </summary>
        Public Const MYDEC_USERNAME = "mydec_username"

        ''' <summary>
        ''' User's MyDec Password
        ''' </summary>
        Public Const MYDEC_PASSWORD = "mydec_password"

        ''' <summary>
        ''' Option Key to store MyDec's URL
        ''' </summary>
        Public Const MYDEC_URL = "mydec_url"

        ''' <summary>
        ''' County's MyDec Username
        ''' </summary>
        Public Const MYDEC_MYDEC_USERNAME = "mydec_mydec_username"

        ''' <summary>
        ''' Option Key to store MyDec Stamp Label
        ''' </summary>
        Public Const MYDEC_STAMP_LABEL = "mydec_stamp_label"

        ''' <summary>
        ''' Option Key to store MyDec Stamp Label for paper decs
        ''' </summary>
        Public Const MYDEC_PAPER_DEC_STAMP_LABEL = "mydec_paper_decstamp_label"

    End Module
#End Region
#Region "Protected Fields Option Keys"
    ''' <summary>
    ''' Works with DocumentKeys.AccessProtectedFields. That right decides whether protected values
    ''' are shown, and this option supplies the text displayed in their place.
    ''' </summary>
    Public Module ProtectedFieldsOptionKeys

        ''' <summary>
        ''' Option key that allows a county to set what values to display in place of the protected field value
        ''' </summary>
        Public Const ProtectedDocumentText = "pf_protected_doc_text"

    End Module
#End Region
#Region "ReturnAndValidate Utility Keys"
    ''' <summary>
    ''' Batch type values, not option keys. .NET string equality is ordinal and case-sensitive by
    ''' default, so "Return" and "return" differ unless a comparer says otherwise.
    ''' </summary>
    Public Module ReturnAndValidateUtilityKeys

        ''' <summary>
        ''' Determines the batch type to be a return type.
        ''' </summary>
        Public Const ReturnType = "Return"

        ''' <summary>
        ''' Determines the batch type to be a validation.
        ''' </summary>
        Public Const ValidateType = "Validate"

    End Module
#End Region
#Region "WorkStationWindowSettings keys"
    ''' <summary>
    ''' Saved form positions per workstation. Every form has an _x key and a _y key following the
    ''' pattern win_&lt;name&gt;_x / win_&lt;name&gt;_y, and a position needs both.
    ''' </summary>
    Public Module WorkStationWindowSettingsKeys
        Public Const MainFormLocationX As String = "win_frmMain_x"
        Public Const MainFormLocationY As String = "win_frmMain_y"
        Public Const ReturnToFormLocationX As String = "win_ReturnToForm_x"
        Public Const ReturnToFormLocationY As String = "win_ReturnToForm_y"

#Region "Form Key"
        ''' <summary>
        ''' The keys below omit As String but are typed String from their literals.
        ''' </summary>
        Public Const ERecordingDetachedViewerLocationX = "win_eRecordingDetachedViewerForm_x"
        Public Const ERecordingDetachedViewerLocationY = "win_eRecordingDetachedViewerForm_y"
        Public Const DetachedImageFormLocationX = "win_frmDetachedImage_x"
        Public Const DetachedImageFormLocationY = "win_frmDetachedImage_y"
        Public Const GovernmentLotLookupFormLocationX = "win_frmGovernmentLotLookup_x"
        Public Const GovernmentLotLookupFormLocationY = "win_frmGovernmentLotLookup_y"
        Public Const PartyAddressFormLocationX = "win_frmPartyAddress_x"
        Public Const PartyAddressFormLocationY = "win_frmPartyAddress_y"
        Public Const RelatedDocFormLocationX = "win_frmRelatedDoc_x"
        Public Const RelatedDocFormLocationY = "win_frmRelatedDoc_y"
        Public Const RulerFormLocationX = "win_RulerForm_x"
        Public Const RulerFormLocationY = "win_RulerForm_y"

#End Region
    End Module
#End Region

    ''' <summary>
    ''' General option keys. Per-user, receipting, titles, marriage and workstation options live in
    ''' their own modules.
    ''' </summary>
    Public Module OptionKeys
        Public Const AddLabelsToAddedPagesInRecorderQueue = "erec_add_labels_to_added_pages_in_recorder"

        Public Const AllowPrivateFeeItems = "allow_private_fee_items"

        Public Const AssessorServiceType = "ea_service_type"

        Public Const AssessorSortPopulated = "assessor_sort_populated"

        Public Const AssessorTabLabel = "assessor_tab_label"

        Public Const BookLabel = "book_label"

        Public Const BirthDepartmentId = "birthdeath_birthdepartment"

        Public Const BusinessRegistrationInstrumentId = "business_registration_instrumentid"

        Public Const GeneralInfoWidgetRichText = "widget_generalinfo_richtext"

        Public Const ChangeInstrument = "change_instrument"

        Public Const ClerkName = "clerk_name"

        Public Const CountyName = "county_name"

        Public Const CountyNumber = "county_number"

        Public Const CountySeat = "county_seat"

        Public Const CustomerKey = "customer_key"

        ''' <summary>
        ''' Used by clerks to identify the active recording period
        ''' </summary>
        Public Const CurrentYear = "current_year"

        Public Const DefaultEmailBody = "email_default_body"

        Public Const DefaultEmailSubject = "email_default_subject"

        Public Const DADSExportVetNameSource = "dads_export_vet_name_source"

        Public Const DepartmentInstrumentRequiresFeeStructure = "req_fee_structure"

        Public Const DPSupportURL = "dp_support_url"

        Public Const DPGlobalServiceUsername = "dp_global_service_af1"

        Public Const DPGlobalServicePassword = "dp_global_service_af2"

        Public Const EagleServiceUsername = "ea_service_username"

        Public Const EagleServicePassword = "ea_service_password"

        Public Const EagleServiceURL = "ea_service_url"

        ''' <summary>
        ''' "True" (case-insensitive) if county wants to include the default disclaimer in all outgoing emails, "False" if not.
        ''' </summary>
        Public Const EmailDisclaimer = "email_disclaimer"

        ''' <summary>
        ''' Marker for whether to use the email disclaimer when emails are sent by the workstation
        ''' </summary>
        Public Const EmailsIncludesDisclaimer = "use_email_disclaimer"

        ''' <summary>
        ''' Specifies if the customer want blank pages inserted at the beginnig of end of every document during processing in the e-recording module
        ''' </summary>
        Public Const ERecordingInsertBlankPageAtBeginningOrEnd = "eRecording_BlankPageInFrontOrBack"

        Public Const ERecordingGovernmentToGovernmentNextPackageNumber = "next_G2G_package_number"

        Public Const ERecordingGovernmentToGovernmentResponseFolder = "er_g2g_response_folder"

        Public Const ExportProfilesEncrypted = "Export_Profiles_Encrypted"

        Public Const FeeAndReceptionReportDisclaimer = "fnr_disclaimer"

        Public Const FeeInputSVQDepartment = "fee_input_svq_dept"

        Public Const FeeInputSVQInstrument = "fee_input_svq_instrument"

        ''' <summary>
        ''' Key string keeps the mixed-case iDoc spelling, so match it exactly.
        ''' </summary>
        Public Const iDocDates = "iDoc_dates"

        Public Const iDocSyncPluginVersion = "iDocSyncPlugin_Version"

        ''' <summary>
        ''' Marker for whether to include full-resolution, private images for vital record documents when sending documents to the county's assessor system
        ''' </summary>
        Public Const IncludeImagesWhenSendingDocumentsToAssessorSystem = "ea_service_include_images"

        ''' <summary>
        ''' Determines if private images are sent with the other images.
        ''' </summary>
        Public Const IncludePrivateImagesWhenSendingDocumentsToAssessorSystem = "ea_service_include_private_images"

        Public Const InstrumentRequiresBookType = "req_book_type"

        Public Const InstrumentRequiresExtendedFieldSet = "req_ext_field_set"

        Public Const InstrumentRequiresInstrumentCode = "req_inst_code"
        Public Const InstrumentRequiresWorkflowSchema = "req_workflow_schema"

        ''' <summary>
        ''' LastiDocSync, LastiDocSyncFromiDocSyncPlugin and LastHIiDocSyncFromiDocSyncPlugin are
        ''' three separate stamps. IDocSyncKeys.LAST_SYNC_DATE_TIME is a further key string of its
        ''' own.
        ''' </summary>
        Public Const LastiDocSync = "last_idoc_sync"

        Public Const LastiDocSyncFromiDocSyncPlugin = "last_idoc_sync_from_idoc_sync_plugin"

        ''' <summary>
        ''' Stores the last time the HI data had been synced from the iDoc Sync Plugin module.
        ''' </summary>
        Public Const LastHIiDocSyncFromiDocSyncPlugin = "last_hi_idoc_sync_from_idoc_sync_plugin"

        ''' <summary>
        ''' Stored as last_daldadex_export. The key string says export while the constant name says
        ''' update.
        ''' </summary>
        Public Const LastDALDADEXUpdate = "last_daldadex_export"

        Public Const LegalCustomLabel1 = "legal_custom1_label"

        Public Const LegalCustomLabel2 = "legal_custom2_label"

        Public Const LegalCustomLabel3 = "legal_custom3_label"
        ''' <summary>
        ''' Each custom legal field, 1 to 3, has three keys: a label (LegalCustomLabelN), a range
        ''' flag (LegalCustomNAllowRange) and a show flag (ShowLegalsCustomLabelN). Keep all three
        ''' in step when adding a field.
        ''' </summary>
        Public Const LegalCustom1AllowRange = "legal_custom1_allow_range"
        Public Const LegalCustom2AllowRange = "legal_custom2_allow_range"
        Public Const LegalCustom3AllowRange = "legal_custom3_allow_range"

        Public Const LegalSubdivisionOnly = "lgl_subdiv_only"

        Public Const MaximumDocumentsToDisplay = "max_locate_docs"

        ''' <summary>
        ''' Counterpart of MaximumTownshipLength for the range field.
        ''' </summary>
        Public Const MaximumRangeLength = "max_rge_digits"

        ''' <summary>Maximum number of characters allowed in the township field</summary>
        Public Const MaximumTownshipLength = "max_twp_digits"

        Public Const OfficeCity = "office_city"

        Public Const OfficeState = "office_state"

        Public Const OfficeStreetAddress1 = "office_add1"

        Public Const OfficeStreetAddress2 = "office_add2"

        Public Const OFficeZip = "office_zip"

        Public Const OfficeEmail = "office_email"

        Public Const OfficeWebsite = "office_website"

        Public Const OfficeName = "office_name"

        ''' <summary>
        ''' "True" (case-insensitive) if client application option passwords are encrypted, "False" if not.
        ''' </summary>
        Public Const OptionPasswordsEncrypted = "option_passwords_encrypted"

        Public Const OrionServiceSiteID = "orion_service_siteid"

        Public Const OrionServiceUserID = "orion_service_userid"
        Public Const OrionServiceURL = "orion_service_url"


        Public Const PageLabel = "page_label"

        Public Const PayOrderInstrument = "pay_order_inst"

        ''' <summary>
        ''' PT55 custom labels
        ''' </summary>
        Public Const PT55LotLabel = "PT55_lbl_lot"
        ''' <summary>
        ''' Each holds the custom label text for one PT55 field. PT55LegalFormat has no _lbl_ part
        ''' and holds a format rather than a label.
        ''' </summary>
        Public Const PT55BlockLabel = "PT55_lbl_block"
        Public Const PT55SubdivisionLabel = "PT55_lbl_sub"
        Public Const PT55CityLabel = "PT55_lbl_city"
        Public Const PT55TownshipLabel = "PT55_lbl_twp"
        Public Const PT55SectionLabel = "PT55_lbl_sec"
        Public Const PT55RangeLabel = "PT55_lbl_rge"
        Public Const PT55LegalFormat = "PT55LegalFormat"
        Public Const PT55LegalLabel = "PT55_lbl_legal"
        Public Const PT55Custom1Label = "PT55_custom1_label"
        Public Const PT55Custom2Label = "PT55_custom2_label"
        Public Const PT55Custom3Label = "PT55_custom3_label"
        Public Const PT55NotesLabel = "PT55_lbl_notes"
        ''' <summary>
        ''' The key string follows the same _reset_incremental_yearly pattern as
        ''' MarriageOptionKeys.MarriageResetIncrementalAtYearStart.
        ''' </summary>
        Public Const PT55ResetIncremental = "PT55_reset_incremental_yearly"

        ''' <summary>
        ''' Department and instrument for public printing are stored as two keys and read as a pair.
        ''' </summary>
        Public Const PublicPrintingDepartment = "public_printing_department"
        Public Const PublicPrintingInstrument = "public_printing_instrument"

        ''' <summary>
        ''' Stores the public printing historical index department to be checked out.
        ''' </summary>
        Public Const PublicPrintingHistoricalIndexInstrument = "public_printing_hi_instrument"

        Public Const ResourcePath = "resource_path"

        ''' <summary>
        ''' Number of rows displayed by the search results grid
        ''' </summary>
        Public Const SearchResultsGridPageSize = "page_size_search_results_grid"

        ''' <summary>
        ''' Revenue Summary Report Options
        ''' </summary>
        Public Const RevenueSummaryReportSubtotal1Name = "rpt_rev_summary_label_1"
        ''' <summary>
        ''' Each subtotal name pairs with the RevenueSummaryReportFormulaN of the same N, from 1 to
        ''' 5.
        ''' </summary>
        Public Const RevenueSummaryReportSubtotal2Name = "rpt_rev_summary_label_2"
        Public Const RevenueSummaryReportSubtotal3Name = "rpt_rev_summary_label_3"
        Public Const RevenueSummaryReportSubtotal4Name = "rpt_rev_summary_label_4"
        Public Const RevenueSummaryReportSubtotal5Name = "rpt_rev_summary_label_5"
        Public Const RevenueSummaryReportFormula1 = "rpt_rev_summary_formula_1"
        Public Const RevenueSummaryReportFormula2 = "rpt_rev_summary_formula_2"
        Public Const RevenueSummaryReportFormula3 = "rpt_rev_summary_formula_3"
        Public Const RevenueSummaryReportFormula4 = "rpt_rev_summary_formula_4"
        Public Const RevenueSummaryReportFormula5 = "rpt_rev_summary_formula_5"
        Public Const RevenueSummaryReportTitle = "rpt_rev_summary_title"
        Public Const RevenueSummaryCertificationOfficeName = "rpt_rev_summary_certification_office"
        Public Const RevenueSummaryReportShowCertification = "rpt_rev_summary_certification"
        Public Const RevenueSummaryReportShowNumberOfPages = "rpt_rev_summary_show_page_count"
        Public Const RevenueSummaryReportShowNumberOfInstruments = "rpt_rev_summary_show_instrument_count"

        ''' <summary>
        ''' Each Show…TabDefault key decides one document tab's default. Main, assessor, collateral,
        ''' extended fields, fees, legals, notes and relating each have their own key.
        ''' </summary>
        Public Const ShowAssessorTabDefault = "default_assessor_tab"

        Public Const ShowCollateralTabDefault = "default_collateral_tab"

        Public Const ShowExtendedFieldsTabDefault = "default_ext_tab"

        Public Const ShowFeesTabDefault = "default_fees_tab"

        Public Const ShowLegalsCustomLabel1 = "show_custom1"

        Public Const ShowLegalsCustomLabel2 = "show_custom2"

        Public Const ShowLegalsCustomLabel3 = "show_custom3"

        Public Const ShowLegalsTabDefault = "default_legals_tab"

        Public Const ShowMainTabDefault = "default_main_tab"

        Public Const ShowNotesTabDefault = "default_notes_tab"

        Public Const ShowRelatingTabDefault = "default_relating_tab"

        Public Const ShowVolumeCert = "show_volcert"

        Public Const TorrensAutoDocIndexing = "torrens_AutoDocumentIndexing"

        Public Const TempLogFileNmae = "temp_log_filename"

        Public Const TorrensNextNumber = "torrens_nextnumber"
        Public Const TorrensFormat = "torrens_format"

        Public Const UNCInstallPath = "UNC_Install_Path"

        Public Const UseDocumentNotesAsPT55Label = "PT55_docnotes_memo"

        Public Const UseLongTimeFormat = "use_long_time_format"

        ''' <summary>
        ''' Maps the document number to marriage number.
        ''' </summary>
        Public Const UseMarriageNumberForDocumentNumber = "use_marriage_number_for_document_number"

        Public Const UseMetesAndBounds = "use_metes"

        Public Const UseTownshipRangeSectionPrefix = "use_trs_prefix"

        Public Const UseTownshipRangeSectionSuffix = "use_trs_suffix"

        ''' <summary>
        ''' Uses the same key string, use_str, as
        ''' TitlesOptionKeys.TitlesUseSectionTownshipRangeOrder, so both constants name one stored
        ''' option.
        ''' </summary>
        Public Const UseSectionTownshipRangeOrder = "use_str"

        Public Const VolCertLabel = "volcert_display"

        Public Const WorkflowCheckoutTime = "wf_checkouttime"
        Public Const WarnDuplicateParty = "warn_duplicate_party"
        Public Const WarnDuplicateTrs = "warn_duplicate_trs"
        Public Const CheckoutItemTypesFixed = "checkout_item_types_fixed"
    End Module

    ''' <summary>
    ''' Marriage License Options (State Specific)
    ''' </summary>
    Public Module MarriageOptionKeys
        ''' <summary>
        ''' A DateTime option key that stores when the last mass update of marriage export dates occured at BrateNo.
        ''' </summary>
        Public Const MarriageExportDateUpdated As String = "marriage_export_date_updated"

        ''' <summary>
        ''' Export behaviour keys start with license_, unlike the marriage_ date stamps.
        ''' MarriageLicenseState is stored under license_control_type, not a name matching the
        ''' constant.
        ''' </summary>
        Public Const MarriageExportImages As String = "license_export_images"
        Public Const MarriageExportOnlyRecordedLicenses As String = "license_export_only_recorded"
        Public Const MarriageLicenseIssuingCounty As String = "license_issuing_county"
        Public Const MarriageLicenseState As String = "license_control_type"
        Public Const MarriageSkipExportValidation As String = "license_export_skip_validation"

        ''' <summary>
        ''' Textline option key that stores the export password in the state export module.
        ''' </summary>
        Public Const MarriageExportPassword As String = "license_export_password"

        ''' <summary>
        ''' If this key is true, the marriage record number will automatically reset to one every year.
        ''' </summary>
        Public Const MarriageResetIncrementalAtYearStart As String = "license_reset_incremental_yearly"

        ''' <summary>
        ''' A DateTime option key that stores when the last mass update of marriage social security number encryption occured at BrateNo.
        ''' </summary>
        Public Const MarriageSSNEncryptionUpdated As String = "marriage_ssn_encryption_updated"



    End Module

#Region "Modules"
    ''' <summary>
    ''' Two-letter uppercase codes compared as exact strings. Constant names vary in style, some
    ''' ending in Module, so search by value when tracing a module.
    ''' </summary>
    Public Module ModuleKeys
        ''' <summary>
        ''' Vehicle/Boat/Etc Titling module
        ''' </summary>
        Public Const AutoTorrensModule = "AT"

        ''' <summary>
        ''' Process documents with Text Recognition (OCR) software
        ''' </summary>
        Public Const AutoIndexingModule = "AI"

        ''' <summary>
        ''' Record documents by leveraging the robust scanning tools
        ''' </summary>
        Public Const BatchScanning = "BS"

        ''' <summary>
        ''' Birth & Death: This module allows user to create records (both official and unofficial) that has full audit control as well as Letter Tracking
        ''' </summary>
        Public Const BirthDeathModule = "BD"

        ''' <summary>
        ''' records can be secured and converted into protected documents
        ''' </summary>
        Public Const BookVaultModule = "BV"

        ''' <summary>
        ''' This module is for those who need a specific solution for Business Registrations &amp; Renewals or Called DBA
        ''' </summary>
        Public Const BusinessRegistrationModule = "BR"

        ''' <summary>
        ''' Concealed Pistol License
        ''' </summary>
        Public Const ConcealedPistolLicenseModule = "CP"

        ''' <summary>
        ''' Provides access to recording and indexing documents received electronically
        ''' </summary>
        Public Const ERecording = "ER"

        ''' <summary>
        ''' Provides ability to enter records not created from a recording.
        ''' </summary>
        Public Const ERequests = "EQ"

        ''' <summary>
        ''' Extended fields allows for new fields to be added to BrateNo. 
        ''' </summary>
        Public Const ExtendedFieldsModule = "XF"

        ''' <summary>
        ''' This module is for those who need to index past records. 
        ''' </summary>
        Public Const HistoricalIndexModule = "HI"

        Public Const PastRecords = "AT"

        Public Const PublicPrinting = "PP"

        Public Const ReceiptingModule = "RC"

        Public Const MarriageLicenseModule = "ML"

        Public Const TitlesModule = "TL"

        Public Const WorkflowModule = "WF"

    End Module
#End Region
End Namespace
