Namespace AlbeTec.Keys
Public Module ERecordingOptionKeys
    ''' <summary>
    ''' BrateNoResourcePath is "resource_path", with no eRecording prefix. The first four keys are
    ''' lower snake case. Later keys start with "eRecording_" in mixed case, so match each string
    ''' exactly.
    ''' </summary>
    Public Const BrateNoResourcePath As String = "resource_path"
    Public Const eRecordingCashDrawer As String = "erecording_cash_drawer"
    Public Const eRecordingDepartment As String = "erecording_department"
	Public Const eRecordingPartyNameCasing As String = "erecording_partyname_casing"
    Public Const eRecordingBlankPageInFrontOrBack As String = "eRecording_BlankPageInFrontOrBack"
	Public Const eRecordingUsePackageDepartment As String = "eRecording_UsePackageDepartment"
	Public Const eRecordingAllowPreviousStampDelete As String = "eRecording_AllowPreviousStampDelete"
    Public Const eRecordingAllowResetPackage As String = "eRecording_AllowResetPackage"
	Public Const eRecordingAllowEditRecordDate As String = "eRecording_AllowEditRecordDate"
    Public Const eRecordingAllowEditRecordTime As String = "eRecording_AllowEditRecordTime"
	Public Const eRecordingAllowEditEVendors As String = "eRecording_AllowEditEVendors"
	Public Const eRecordingUseRedesign As String = "eRecording_UseRedesign"

    '(WR) WebRecording related keys
    Public Const WR_COUNTY_ID As String = "eRecording_WR_CountyId"
    Public Const WR_CLIENT_ID As String = "eRecording_WR_ClientId"
    ''' <summary>
    ''' This is the name of a settings key. Every WR key shares the "eRecording_WR_" prefix.
    ''' </summary>
    Public Const WR_SECRET_KEY As String = "eRecording_WR_SecretKey"
    Public Const WR_TOKEN_URI As String = "eRecording_WR_TokenUri"
    Public Const WR_API_URI As String = "eRecording_WR_APIUri"

End Module
End Namespace
