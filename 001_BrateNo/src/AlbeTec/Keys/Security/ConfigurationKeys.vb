Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class ConfigurationKeys
    ''' <summary>
    ''' Rights are checked against these strings. A constant can be renamed freely, but changing a
    ''' value changes which right is checked.
    ''' </summary>
    Public Const Management As String = "x_manage"
    Public Const ManageCashDrawers As String = "rec_mod_cd"
    Public Const ManageCustomers As String = "cust_access"
    Public Const ManageInstruments As String = "manage_inst"
    Public Const ManageSecurity As String = "x_userman"
    Public Const ManageWorkstationSettings As String = "ws_options"
End Class
End Namespace
