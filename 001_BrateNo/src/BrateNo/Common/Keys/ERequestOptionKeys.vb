' Holds the text keys for eRequest options: viewer state and zoom levels, client and API settings,
' shipping and customer ids, per-form settings and feature flags. The texts share the eRequest_
' prefix, but the case after it varies, so keys are used exactly as written.
Namespace BrateNo.Common.Keys
Public Module ERequestOptionKeys
    ''' <summary>
    ''' Differs from ERecordingOptionKeys' eRecording_frm_thumbnails_open only in its prefix.
    ''' </summary>
    Public Const ER_FORM_THUMBNAIL_VIEW_OPEN = "eRequest_frm_thumbnails_open"
    ''' <summary>
    ''' Document, request and search zoom levels are three separate keys.
    ''' </summary>
    Public Const ER_DOCUMENT_DEFAULT_ZOOM = "eRequest_image_zoom"
    Public Const ER_REQUEST_DEFAULT_ZOOM = "eRequest_request_zoom"
    Public Const ER_CLIENT_ID = "eRequest_clientId"
    Public Const ER_SECRET_KEY = "eRequest_SecretKey"
    Public Const ER_TOKEN_URI = "eRequest_TokenUri"
    Public Const ER_API_URI = "eRequest_APIUri"
    Public Const ER_SEARCH_DEFAULT_ZOOM = "eRequest_search_image_zoom"
    Public Const ER_SHIPPING_DEPARTMENT_ID = "eRequest_shipping_department_id"
    Public Const ER_SHIPPING_INSTRUMENT_ID = "eRequest_shipping_instrument_id"
    Public Const ER_CUSTOMER_ID = "eRequest_customer_id"
    ''' <summary>
    ''' The three form settings keys differ only in the form name in the middle of the text.
    ''' </summary>
    Public Const ER_EREQUEST_FORM_SETTINGS = "eRequest_eRequestForm_settings"
    Public Const ER_EREQUEST_RECEIPT_FORM_SETTINGS = "eRequest_eRequestReceiptForm_settings"
    Public Const ER_EREQUEST_SEARCH_FORM_SETTINGS = "eRequest_eRequestSearchForm_settings"
    Public Const ER_VITALS_TENANT = "eRequest_vitals_tanant"
    Public Const ER_AUTHORIZATION_SCOPE = "eRequest_authorization_scope"
    Public Const ER_ENABLE_ECERTIFY = "eRequest_enable_ecertify"
End Module
End Namespace
