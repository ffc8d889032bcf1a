' Holds the text keys for eRecording options as string constants. The general form and permission
' keys come first, and a WR_ block follows whose texts all start with eRecording_WR_. Callers must
' use each text exactly as written, since the spelling and case vary from key to key.
Namespace BrateNo.Common.Keys
Public Module ERecordingOptionKeys
    ''' <summary>
    ''' This text has no eRecording prefix at all.
    ''' </summary>
    Public Const BrateNoResourcePath = "resource_path"
    ''' <summary>
    ''' Some texts start with lowercase erecording_ and others with eRecording_.
    ''' </summary>
    Public Const eRecordingCashDrawer = "erecording_cash_drawer"
    Public Const eRecordingDepartment = "erecording_department"
    Public Const eRecordingPartyNameCasing = "erecording_partyname_casing"
    Public Const eRecordingBlankPageInFrontOrBack = "eRecording_BlankPageInFrontOrBack"
    Public Const eRecordingUsePackageDepartment = "eRecording_UsePackageDepartment"
    Public Const eRecordingAllowPreviousStampDelete = "eRecording_AllowPreviousStampDelete"
    Public Const eRecordingAllowResetPackage = "eRecording_AllowResetPackage"
    Public Const eRecordingAllowEditRecordDate = "eRecording_AllowEditRecordDate"
    Public Const eRecordingAllowEditRecordTime = "eRecording_AllowEditRecordTime"
    Public Const eRecordingAllowEditEVendors = "eRecording_AllowEditEVendors"
    Public Const eRecordingFormThumbnailViewOpen = "eRecording_frm_thumbnails_open"
    Public Const eRecordingGlobalUseRedesign = "eRecording_GlobalUseRedesign"
    ''' <summary>
    ''' The zoom key uses the shorter erec_ prefix.
    ''' </summary>
    Public Const eRecordingDefaultZoom = "erec_image_zoom"

    Public Const WR_COUNTY_ID = "eRecording_WR_CountyId"
    Public Const WR_CLIENT_ID = "eRecording_WR_ClientId"
    Public Const WR_SECRET_KEY = "eRecording_WR_SecretKey"
    Public Const WR_TOKEN_URI = "eRecording_WR_TokenUri"
    Public Const WR_API_URI = "eRecording_WR_APIUri"
End Module
End Namespace
