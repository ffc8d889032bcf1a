' Holds one owner row of a business registration renewal report, carrying registration and owner
' IDs, the owner's name, address, phone and state fields, and an integer Sort value.
Namespace BrateNo.Common.Reports.POCO
Public Class BusinessRegistrationRenewalReportOwnerItem
    Public Property AbbreviatedState As String
    Public Property BusinessRegistration As String
    Public Property BusinessRegistrationID As Integer
    Public Property BusinessRegistrationOwnerID As Integer
    Public Property FullName As String
    Public Property OwnerAddress As String
    Public Property OwnerCity As String
    Public Property OwnerFirstName As String
    Public Property OwnerLastName As String
    Public Property OwnerPhone As String
    Public Property OwnerState As String
    Public Property OwnerZip As String
    Public Property Sort As Integer
End Class
End Namespace
