' Names the stored keys for saved window positions: each form gets two strings, win_ plus the
' form's name plus _x or _y, so one form's location takes both keys of a pair.
Namespace AlbeTec.Keys
Public Module WorkStationWindowSettingsKeys
    ''' <summary>
    ''' Each value is a lookup string, so changing one means anything saved under the old text no
    ''' longer matches it.
    ''' </summary>
    Public Const MainFormLocationX As String = "win_frmMain_x"
    Public Const MainFormLocationY As String = "win_frmMain_y"
    Public Const ReturnToFormLocationX As String = "win_frmReturnTo_x"
    Public Const ReturnToFormLocationY As String = "win_frmReturnTo_y"
    ''' <summary>
    ''' The eRecording and Ruler entries have no frm prefix in their form part, unlike the others;
    ''' they still end in _x and _y.
    ''' </summary>
    Public Const ERecordingDetachedViewerLocationX As String = "win_eRecordingDetachedViewerForm_x"
    Public Const ERecordingDetachedViewerLocationY As String = "win_eRecordingDetachedViewerForm_y"
    Public Const DetachedImageFormLocationX As String = "win_frmDetachedImage_x"
    Public Const DetachedImageFormLocationY As String = "win_frmDetachedImage_y"
    Public Const GovernmentLotLookupFormLocationX As String = "win_frmGovernmentLotLookup_x"
    Public Const GovernmentLotLookupFormLocationY As String = "win_frmGovernmentLotLookup_y"
    Public Const PartyAddressFormLocationX As String = "win_frmPartyAddress_x"
    Public Const PartyAddressFormLocationY As String = "win_frmPartyAddress_y"
    Public Const RelatedDocFormLocationX As String = "win_frmRelatedDoc_x"
    Public Const RelatedDocFormLocationY As String = "win_frmRelatedDoc_y"
    Public Const RulerFormLocationX As String = "win_RulerForm_x"
    Public Const RulerFormLocationY As String = "win_RulerForm_y"
End Module
End Namespace
