Namespace BrateNo.Common.Keys
    ''' <summary>
    ''' Per-user option keys. Each grid stores location X/Y, size width/height and, for some grids,
    ''' view settings. A grid's four geometry keys belong together.
    ''' </summary>
    Public Module UserOptionKeys


        ''' <summary>
        ''' User wants to BCC themselves on outgoing emails sent from this workstation
        ''' </summary>
        Public Const AutoBCCEmailUser = "email_bcc_default"

        ''' <summary>
        ''' Screen position of the full community news feed window, stored as two keys.
        ''' </summary>
        Public Const CommunityNewsFeedXCoordinate = "fullcommunitynewsfeed_location_x"
        Public Const CommunityNewsFeedYCoordinate = "fullcommunitynewsfeed_location_y"

#Region "Grid Settings Key"
        ''' <summary>
        ''' Locates the X coordinate of the user's Customer Grid view
        ''' </summary>
        Public Const CustomerGridLocationXCoordinate = "customer_grid_location_x"

        ''' <summary>
        ''' Locates the Y coordinate of the user's Customer Grid view
        ''' </summary>
        Public Const CustomerGridLocationYCoordinate = "customer_grid_location_y"

        ''' <summary>
        ''' Option key to increase the Customer Grid view Width.
        ''' </summary>
        Public Const CustomerGridSizeWidth = "customer_grid_size_width"

        ''' <summary>
        ''' Option key to increase the Customer Grid view Height.
        ''' </summary>
        Public Const CustomerGridSizeHeight = "customer_grid_size_height"

        ''' <summary>
        ''' Locates the X coordinate of the user's Title Edit Grid view
        ''' </summary>
        Public Const TitleEditGridLocationXCoordinate = "titleEdit_grid_location_x"

        ''' <summary>
        ''' Locates the Y coordinate of the user's Title Edit Grid view
        ''' </summary>
        Public Const TitleEditGridLocationYCoordinate = "titleEdit_grid_location_y"

        ''' <summary>
        ''' Option key to increase the Title Edit Grid view Width.
        ''' </summary>
        Public Const TitleEditGridSizeWidth = "titleEdit_grid_size_width"

        ''' <summary>
        ''' Option key to increase the Title Edit Grid view Height.
        ''' </summary>
        Public Const TitleEditGridSizeHeight = "titleEdit_grid_size_height"

        ''' <summary>
        ''' Locates the X coordinate of the user's eRequest Edit Grid view
        ''' </summary>
        Public Const eRequestEditGridLocationXCoordinate = "eRequestEdit_grid_location_x"

        ''' <summary>
        ''' Locates the Y coordinate of the user's eRequest Edit Grid view
        ''' </summary>
        Public Const eRequestEditGridLocationYCoordinate = "eRequestEdit_grid_location_y"

        ''' <summary>
        ''' Option key to increase the eRequest Edit Grid view Width.
        ''' </summary>
        Public Const eRequestEditGridSizeWidth = "eRequestEdit_grid_size_width"

        ''' <summary>
        ''' Option key to increase the eRequest Edit Grid view Height.
        ''' </summary>
        Public Const eRequestEditGridSizeHeight = "eRequestEdit_grid_size_height"

        ''' <summary>
        ''' Option key to store the user's last used view setting.
        ''' </summary>
        Public Const CustomerGridViewSettings = "customer_grid_view_settings"
#End Region

        ''' <summary>
        ''' Option key for user's default proportion to use when cropping images
        ''' </summary>
        Public Const DefaultCropProportion = "user_default_crop_proportion"

        ''' <summary>
        ''' Specified if the User is allowed to close BrateNo
        ''' </summary>
        Public Const DisableClose = "user_disable_close"

        ''' <summary>
        ''' Saved width of the document form's index pane. The image pane width and the thumbnail
        ''' state follow as separate keys.
        ''' </summary>
        Public Const DocumentFormIndexPaneWidth = "doc_frm_index_width"

        Public Const DocumentFormImagePaneWidth = "doc_frm_image_width"

        Public Const DocumentFormThumbnailViewOpen = "doc_frm_thumbnails_open"

        ''' <summary>
        ''' User wants to display the last used grid view by city.
        ''' </summary>
        Public Const DocumentGridViewByCity = "doc_grid_view_city"

        ''' <summary>
        ''' User wants to display the last used grid view by party.
        ''' </summary>
        Public Const DocumentGridViewByParty = "doc_grid_view_party"

        ''' <summary>
        ''' Save the user's last viewed grid view state.
        ''' </summary>
        Public Const DocumentGridViewByRuralLegalState = "doc_grid_view_trs"

        Public Const EmailDocumentSearchResultsFormState = "email_document_search_results_form_state"

        ''' <summary>
        ''' Email address as which to send outgoing email.
        ''' </summary>
        Public Const EmailFromAddress = "email_address"

        ''' <summary>
        ''' User's name as which to send outgoing email
        ''' </summary>
        Public Const EmailFromName = "email_name"

        ''' <summary>
        ''' Password used to authenticate login to SMTP server
        ''' </summary>
        Public Const EmailPassword = "email_pass"

        ''' <summary>
        ''' Port used to connect to SMTP server
        ''' </summary>
        Public Const EmailPort = "email_port"

        ''' <summary>
        ''' Marker for whether to authenticate login to SMTP server
        ''' </summary>
        Public Const EmailRequiresAuthorization = "email_auth"

        ''' <summary>
        ''' SMTP server to use when sending outgoing email from the workstation
        ''' </summary>
        Public Const EmailServer = "email_server"

        ''' <summary>
        ''' Username used to authenticate login to SMTP server
        ''' </summary>
        Public Const EmailUsername = "email_user"

        ''' <summary>
        ''' Marker for whether to use SSL when sending an email from the worstation
        ''' </summary>
        Public Const EmailUsingSSL = "email_ssl"
        ''' <summary>
        ''' Marker to determine whether to use Microsoft Entra to send email.
        ''' </summary>
        Public Const EntraUseMailServer As String = "entra_use_mail_server"

        ''' <summary>
        ''' Entra values used for sending mail when EntraUseMailServer is set.
        ''' </summary>
        Public Const EntraUserEmail As String = "entra_user_email"
        Public Const EntraApplicationId As String = "entra_application_id"
        Public Const EntraTenantId As String = "entra_tenant_id"
        Public Const EntraAccessToken As String = "entra_access_token"

        ''' <summary>
        ''' Grantee and grantor grids each keep their own settings key.
        ''' </summary>
        Public Const GranteeGridSettings = "grantee_grid_settings"

        Public Const GrantorGridSettings = "grantor_grid_settings"


        ''' <summary>
        ''' Stored as PT55_ExportStateFileForDates. The constant name reads as a default while the
        ''' key string names dates.
        ''' </summary>
        Public Const PT55ExportDefault = "PT55_ExportStateFileForDates"

        ''' <summary>
        ''' Email address as which to send PublicPrinting outgoing email.
        ''' </summary>
        Public Const PublicPrintingEmailFromAddress = "pp_email_address"

        ''' <summary>
        ''' User's name as which to send PublicPrinting outgoing email
        ''' </summary>
        Public Const PublicPrintingEmailFromName = "pp_email_name"

        ''' <summary>
        ''' Password used to authenticate login to SMTP server
        ''' </summary>
        Public Const PublicPrintingEmailPassword = "pp_email_pass"

        ''' <summary>
        ''' Port used to connect to SMTP server
        ''' </summary>
        Public Const PublicPrintingEmailPort = "pp_email_port"

        ''' <summary>
        ''' Marker for whether to authenticate login to SMTP server
        ''' </summary>
        Public Const PublicPrintingEmailRequiresAuthorization = "pp_email_auth"

        ''' <summary>
        ''' SMTP server to use when sending outgoing email from the workstation
        ''' </summary>
        Public Const PublicPrintingEmailServer = "pp_email_server"

        ''' <summary>
        ''' Username used to authenticate login to SMTP server
        ''' </summary>
        Public Const PublicPrintingEmailUsername = "pp_email_user"

        ''' <summary>
        ''' Marker for whether to use SSL when sending an email from the worstation
        ''' </summary>
        Public Const PublicPrintingEmailUsingSSL = "pp_email_ssl"

        ''' <summary>
        ''' Marker for whether to send emails to the user upon receipt of each state export batch created by the PublicPrinting e-recording integration
        ''' </summary>
        Public Const PublicPrintingSendEmailConfirmations = "pp_email_confirm"

        ''' <summary>
        ''' PublicPrinting copy of AutoBCCEmailUser. The pp_email_* keys mirror the email_* keys one
        ''' for one.
        ''' </summary>
        Public Const PublicPrintingAutoBCCEmailUser = "pp_email_bcc_default"


        ''' <summary>
        ''' Stored as fnr_state_doc. The fnr_ prefix matches
        ''' OptionKeys.FeeAndReceptionReportDisclaimer.
        ''' </summary>
        Public Const FeeAndReceptionReportCriteriaFormSate = "fnr_state_doc"

        Public Const InstrumentGridLocationXCoordinate = "instrument_grid_location_x"
        Public Const InstrumentGridLocationYCoordinate = "instrument_grid_location_y"

        ''' <summary>
        ''' The size keys start instrumen_ while the location keys start instrument_. Stored values
        ''' sit under these exact strings.
        ''' </summary>
        Public Const InstrumentGridSizeWidth = "instrumen_grid_size_width"
        Public Const InstrumentGridSizeHeight = "instrumen_grid_size_height"
        Public Const InstrumentGridViewSettings = "instrument_grid_view_settings"

        Public Const LastViewedDashboard = "last_viewed_dashboard"

        Public Const MOMSImportPath = "moms_import_path"

        Public Const ReturnDocumentsFormControlState = "rtn_doc_state"

        ''' <summary>
        ''' Counterpart of PublicPrintingSendEmailConfirmations for the user's own email settings.
        ''' </summary>
        Public Const SendEmailConfirmations = "email_confirm"

        ''' <summary>
        ''' Sort the scanned files by treeview order.
        ''' </summary>
        Public Const SortBatchScanByTreeviewOrder = "bs_sort_by_treeview_order"

        Public Const UserPrintsReportCriteriaFormState = "rep_state_usrprnt"


        ''' <summary>Stores the grid positions in the search results report</summary>
        Public Const SearchResultsReportCriteriaFormState = "srr_state_doc"

        ''' <summary>
        ''' The zip code grid stores only a location. It has no size or view settings keys.
        ''' </summary>
        Public Const ZipCodeGridLocationXCoordinate = "zipCode_grid_location_x"

        Public Const ZipCodeGridLocationYCoordinate = "zipCode_grid_location_y"


        ''' <summary>
        ''' Option key for Search Results Party View Accordion Value (stores DXGrouping key)
        ''' </summary>
        Public Const SearchResultsDxPartyView As String = "search_results_dx_party_view"

        ''' <summary>
        ''' Option key for Search Results Rural Legal View Accordion Value (stores DXGrouping key)
        ''' </summary>
        Public Const SearchResultsDxRuralView As String = "search_results_dx_rural_view"

        ''' <summary>
        ''' Option key for Search Results City View Accordion Value (stores DXGrouping key)
        ''' </summary>
        Public Const SearchResultsDxCityView As String = "search_results_dx_city_view"

    End Module
#Region "ReceiptOptionKeys"
    ''' <summary>
    ''' Receipt options. SetReceiptTimeToBlank is stored under default_receiptdate and
    ''' SetReceiptDateTimeOnOpen under default_receipttime, so their strings differ only by date
    ''' versus time.
    ''' </summary>
    Public Module ReceiptOptionKeys
        ''' <summary>
        ''' Separate counter from NextTrackingNumber. The two are stored under different keys.
        ''' </summary>
        Public Const NextReceiptNumber = "next_receipt_number"
        Public Const SetReceiptDateTimeOnOpen = "default_receipttime"
        Public Const SetReceiptDateTimeOnSave = "receipttime_on_save"
        Public Const ShowFeeItemDetailOnBuiltinReceipts = "rec_show_fee_item_detail_builtin"
        Public Const SetReceiptTimeToBlank = "default_receiptdate"
        Public Const UseReceiptTrackingNumber = "use_receipt_tracking_number"
        Public Const ReceiptTimeOffset = "receipting_time_offset"
        Public Const NextTrackingNumber = "next_receipt_tracking_number"
    End Module
#End Region
#Region "TitlesOptionKeys"
    ''' <summary>
    ''' Key strings mix PascalCase (TitlesFTPServer) and snake_case (titles_require_hull). Copy the
    ''' exact string rather than inferring it from the constant name.
    ''' </summary>
    Public Module TitlesOptionKeys
        Public Const TitlesAutoNumberFormat = "TitlesAutoNumberFormat"

        Public Const TitlesCertificateSize = "TitlesCertificateSize"

        Public Const CopyPriorTitleWhenDuplicatingTitle = "Titles_CopyPriorTitleWhenDuplicating"

        Public Const CopyPriorTitleWhenOnInLieuOfTitle = "Titles_CopyPriorTitleOnInLieuOf"

        Public Const TitlesDefaultBrandCodeId = "TitlesDefaultBrandCodeId"

        ''' <summary>
        ''' The four FTP keys, directory, password, server and username, form one connection
        ''' setting.
        ''' </summary>
        Public Const TitlesFTPDirectory = "TitlesFTPDirectory"
        Public Const TitlesFTPPassword = "TitlesFTPPassword"
        Public Const TitlesFTPServer = "TitlesFTPServer"
        Public Const TitlesFTPUsername = "TitlesFTPUsername"

        ''' <summary>
        ''' Method in which to calculate the expiration date using the entered date.
        ''' </summary>
        Public Const TitlesLienExpirationCalcMethod = "titles_expiration_calc_method"

        Public Const TitlesLienDepartment = "TitlesRecordedLienDepartment"

        ''' <summary>
        ''' Four lien line formats, numbered 1 to 4.
        ''' </summary>
        Public Const TitlesLienLine1Format = "TitlesLienLine1Format"
        Public Const TitlesLienLine2Format = "TitlesLienLine2Format"
        Public Const TitlesLienLine3Format = "TitlesLienLine3Format"
        Public Const TitlesLienLine4Format = "TitlesLienLine4Format"

        ''' <summary>
        ''' Controls whether expirtation date is always specificed in years or the expiration date is entered manually
        ''' </summary>
        Public Const TitlesLienYearExpirationDateIncrement = "titles_expiration_date"

        ''' <summary>
        ''' Mobile home counterpart of TitlesLienYearExpirationDateIncrement.
        ''' </summary>
        Public Const TitlesMobileHomeLienYearExpirationDateIncrement = "titles_mobile_home_expiration_date"

        Public Const TitlesNextAutoNumber = "TitlesNextAutoNumber"

        Public Const TitlesRecordLienHolderAsDebtor = "TitlesRecordLienHolderAsDebtor"

        Public Const TitlesRequireFactoryPrice = "titles_require_factory_price"
        Public Const TitlesRequireFourDigitYear = "titles_require_four_digit_year"
        Public Const TitlesRequireHull = "titles_require_hull"
        Public Const TitlesRequireOwnerAddress = "titles_require_owner_address"
        Public Const TitlesRequireOwnerName = "titles_require_owner_name"
        Public Const TitlesRequirePropulsion = "titles_require_propulsion"
        Public Const TitlesRequireVessel = "titles_require_vessel"

        Public Const TitlesShowSecondaryMakes = "titles_show_secondary_makes"


        Public Const TitlesUseModelsSelctionList = "titles_use_models_selection_list"

        Public Const TitlesShowModelCodeTextbox = "titles_show_model_code_textbox"

        Public Const TitlesShowModelNameTextbox = "titles_show_model_name_textbox"

        ''' <summary>
        ''' Uses the same key string, use_str, as OptionKeys.UseSectionTownshipRangeOrder, so both
        ''' constants name one stored option.
        ''' </summary>
        Public Const TitlesUseSectionTownshipRangeOrder = "use_str"

        Public Const TitlesVINTelligenceURL = "titles_vintelligence_url"

        Public Const TitlesVINTelligenceUsername = "titles_vintelligence_username"

        Public Const TitlesVINTelligencePassword = "titles_vintelligence_password"

        Public Const TitlesLookupMakesByCode = "titles_lookup_makes_by_code"

        Public Const TitlesTaxWiseServiceUsername = "titles_taxwiseservice_username"
        Public Const TitlesTaxWiseServicePassword = "titles_taxwiseservice_password"
    End Module
#End Region

#Region "WorkStationOptionKeys"
    ''' <summary>
    ''' Per-workstation options. Default zoom is held separately for documents, Book Vault and
    ''' Historical Index.
    ''' </summary>
    Public Module WorkstationOptionKeys
        Public Const BookVaultDefaultZoom = "default_zoom_bv"

        Public Const DocumentsDefaultZoom = "default_zoom"

        Public Const DocumentLabelPriner = "doc_label_printer"

        Public Const FormsPrinter = "doc_forms_printer"
        Public Const HistoricalIndexDefaultZoom = "default_zoom_hi"

        ''' <summary>
        ''' Printer option key selected to print Receipt
        ''' </summary>
        Public Const ReceiptPrinter As String = "receipt_printer"

        ''' <summary>
        ''' Key string is PascalCase, unlike the snake_case printer keys around it.
        ''' </summary>
        Public Const PublicPrintingPrinter = "PublicPrintingPrinter"

        ''' <summary>
        ''' Option Key that determined if after adding a receipt it would directly print. This is used in the Receipting Module. 
        ''' </summary>
        Public Const PrintReceiptOnNew = "print_receipt_onnew"

        ''' <summary>
        ''' Determines if the customer will use the beta-search or theoldsearch.
        ''' </summary>
        Public Const UseBetaSearch As String = "ws_search_use_beta"
    End Module

#End Region
End Namespace
