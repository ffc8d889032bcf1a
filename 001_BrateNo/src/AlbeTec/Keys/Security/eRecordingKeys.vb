Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class eRecordingKeys
    ''' <summary>
    ''' The names and values differ here, for example AllowVendorMaintenance is
    ''' "eRecording_AllowEditEVendors". Go by the value.
    ''' </summary>
    Public Const AllowVendorMaintenance As String = "eRecording_AllowEditEVendors"
    ''' <summary>
    ''' This value uses the er_ prefix while its neighbours use eRecording_. Keep it as is, since
    ''' checks use the exact string.
    ''' </summary>
    Public Const EditRejection As String = "er_edit_rejection"
    Public Const DeleteUserAddedPages As String = "eRecording_AllowDeleteAddedPage"
    Public Const ManageERecording As String = "eRecording_AllowManage"
    Public Const AllowLightenDarken As String = "eRecording_AllowLightenDarken"
    Public Const AllowErase As String = "eRecording_AllowErase"
    Public Const AllowToggleRedesign As String = "eRecording_AllowToggleRedesign"
End Class
End Namespace
