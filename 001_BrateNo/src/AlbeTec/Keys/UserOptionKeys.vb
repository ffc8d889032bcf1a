Namespace AlbeTec.Keys
''' <summary>
''' Key values used in User Options (Specific to a single Account)
''' </summary>
Public Module UserOptionKeys
    ''' <summary>
    ''' Each account keeps its own value under the same key text. Window placements are split into
    ''' separate X, Y, width and height keys, so a form reads each one on its own and may find some
    ''' of them never saved.
    ''' </summary>
    Public Const AutoBCCEmailUser As String = "email_bcc_default" ' Default CC for outgoing email
    Public Const CommunityNewsFeedXCoordinate As String = "fullcommunitynewsfeed_location_x"
    Public Const CommunityNewsFeedYCoordinate As String = "fullcommunitynewsfeed_location_y"
    Public Const CustomerGridLocationXCoordinate As String = "customer_grid_location_x" 'gets/sets user option for cust grid location
    Public Const CustomerGridLocationYCoordinate As String = "customer_grid_location_y" 'gets/sets user option for cust grid location
    Public Const CustomerGridSizeWidth As String = "customer_grid_size_width" 'gets/sets user option for cust grid size
    Public Const CustomerGridSizeHeight As String = "customer_grid_size_height" 'gets/sets user option for cust grid size
    ''' <summary>
    ''' Same four-key pattern as the customer grid. Each key must stay distinct from the others.
    ''' </summary>
    Public Const TitleEditGridLocationXCoordinate As String = "titleEdit_grid_location_x" ' saves windows location
    Public Const TitleEditGridLocationYCoordinate As String = "titleEdit_grid_location_y" ' saves windows location
    Public Const TitleEditGridSizeWidth As String = "titleEdit_grid_size_width" ' saves windows size
    Public Const TitleEditGridSizeHeight As String = "titleEdit_grid_size_height" ' saves windows size
    Public Const CustomerGridViewSettings As String = "customer_grid_view_settings" 'gets/sets customer grid user option
    Public Const DefaultCropProportion As String = "user_default_crop_proportion" ' Default crop proportions - NOT USED
    Public Const DisableClose As String = "user_disable_close" ' Communications setting that allows users to opt out of being closed
    Public Const DocumentFormIndexPaneWidth As String = "doc_frm_index_width" 'gets/sets Document form indexing tab size or if it exists
    Public Const DocumentFormImagePaneWidth As String = "doc_frm_image_width" 'gets/sets Document form image tab size or if it exists
    Public Const DocumentFormThumbnailViewOpen As String = "doc_frm_thumbnails_open" 'gets/sets if Document form thumnail viewer is open or closed
    Public Const DocumentGridViewByCity As String = "doc_grid_view_city" ' option to set the location to be displayed
    Public Const DocumentGridViewByParty As String = "doc_grid_view_party" ' option to set the location to be displayed
    ''' <summary>
    ''' Stored as doc_grid_view_trs. The three view-by keys each hold a separate setting.
    ''' </summary>
    Public Const DocumentGridViewByRuralLegalState As String = "doc_grid_view_trs" ' option to set the location to be displayed
    Public Const EmailDocumentSearchResultsFormState As String = "email_document_search_results_form_state" ' saves last size of email dialog for document search results
    ''' <summary>
    ''' The general email keys and the pp_ keys further down are two separate sets of the same
    ''' settings. Changing one set does not touch the other.
    ''' </summary>
    Public Const EmailFromAddress As String = "email_address"
    Public Const EmailFromName As String = "email_name" ' name valued sent in outgoing email with SMPT
    Public Const EmailPassword As String = "email_pass" ' password for email account used for SMPT
    Public Const EmailPort As String = "email_port" '(int) SMPT email port
    Public Const EmailRequiresAuthorization As String = "email_auth" '(true/false) SMPT requires authorization
    Public Const EmailServer As String = "email_server" ' SMPT server name
    Public Const EmailUsername As String = "email_user" 'username for email account used for SMPT
    Public Const EmailUsingSSL As String = "email_ssl" '(true/false) Using SSL with email STMP
    Public Const GranteeGridSettings As String = "grantee_grid_settings" 'saves custom grid formatting and sizing
    Public Const GrantorGridSettings As String = "grantor_grid_settings" 'saves custom grid formatting and sizing
    ''' <summary>
    ''' Kept per user, unlike the PT55 keys in OptionKeys, which are shared across the database.
    ''' </summary>
    Public Const PT55ExportDefault As String = "PT55_ExportStateFileForDates" ' saves last state file export date range used in PT55 export
    ''' <summary>
    ''' Mirrors the general email keys one for one with a pp_ prefix. Add any new email setting to
    ''' both sets.
    ''' </summary>
    Public Const PublicPrintingEmailFromAddress As String = "pp_email_address" ' email (from) address used  for public printing
    Public Const PublicPrintingEmailFromName As String = "pp_email_name" ' email (from) name used  for public printing
    Public Const PublicPrintingEmailPassword As String = "pp_email_pass" ' email password used  for public printing
    Public Const PublicPrintingEmailPort As String = "pp_email_port" ' email port used  for public printing
    Public Const PublicPrintingEmailRequiresAuthorization As String = "pp_email_auth" ' used for public printing
    Public Const PublicPrintingEmailServer As String = "pp_email_server" ' email server(smpt server name) used  for public printing
    Public Const PublicPrintingEmailUsername As String = "pp_email_user" ' email user name (username of email) used  for public printing
    Public Const PublicPrintingEmailUsingSSL As String = "pp_email_ssl" ' used for public printing
    Public Const PublicPrintingSendEmailConfirmations As String = "pp_email_confirm" ' used for public printing - to enable or disable email confirmation
    Public Const PublicPrintingAutoBCCEmailUser As String = "pp_email_bcc_default" ' Default CC for emails
    ''' <summary>
    ''' The criteria-form state keys (fnr_state_doc, srr_state_doc, rep_state_usrprnt) each hold one
    ''' form's saved state and must stay distinct.
    ''' </summary>
    Public Const FeeAndReceptionReportCriteriaFormSate As String = "fnr_state_doc" 'the last state of the report menu for this report
    Public Const InstrumentGridLocationXCoordinate As String = "instrument_grid_location_x" 'saves user option for instrument grid location
    Public Const InstrumentGridLocationYCoordinate As String = "instrument_grid_location_y" 'saves user option for instrument grid location
    ''' <summary>
    ''' Stored text is instrumen_grid_size_..., without the t used by the location keys. Saved sizes
    ''' are found only under this exact text.
    ''' </summary>
    Public Const InstrumentGridSizeWidth As String = "instrumen_grid_size_width" ' saves user option for instrument grid size
    Public Const InstrumentGridSizeHeight As String = "instrumen_grid_size_height" ' gets and sets user option for instrument grid size 
    Public Const InstrumentGridViewSettings As String = "instrument_grid_view_settings" ' gets and sets the user preference for the instrument grid
    Public Const LastViewedDashboard As String = "last_viewed_dashboard" 'saves last dashboard that the user viewed
    Public Const MOMSImportPath As String = "moms_import_path" 'gets/sets user option for MOMS Import form folder path
    Public Const ReturnDocumentsFormControlState As String = "rtn_doc_state" ' saves the state of the return doc form between sessions
    Public Const SendEmailConfirmations As String = "email_confirm" 'Send confirmation email to user when sending email
    Public Const SortBatchScanByTreeviewOrder As String = "bs_sort_by_treeview_order" 'batch scan setting for sort treeview order
    Public Const UserPrintsReportCriteriaFormState As String = "rep_state_usrprnt" ' saves the state of the User Prints Search form between sessions
    Public Const SearchResultsReportCriteriaFormState As String = "srr_state_doc" 'the last state of the search results report window
    ''' <summary>
    ''' Only a location pair exists for this grid. No size keys are kept.
    ''' </summary>
    Public Const ZipCodeGridLocationXCoordinate As String = "zipCode_grid_location_x" ' saves windows location
    Public Const ZipCodeGridLocationYCoordinate As String = "zipCode_grid_location_y" ' saves windows location
End Module
End Namespace
