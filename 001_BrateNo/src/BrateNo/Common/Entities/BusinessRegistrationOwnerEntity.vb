' Holds one owner's name, address and phone, tied to a business registration by its ID.
Namespace BrateNo.Common.Entities
Public Class BusinessRegistrationOwnerEntity
    Public Property BusinessRegistrationOwnerID As Integer
    Public Property BusinessRegistrationID As Integer
    Public Property OwnerFirstName As String
    Public Property OwnerLastName As String
    Public Property OwnerAddress As String
    Public Property OwnerCity As String
    Public Property OwnerState As String
    Public Property OwnerZip As String
    Public Property OwnerPhone As String
    ''' <summary>
    ''' Nullable, so an owner may lack a sort position.
    ''' </summary>
    Public Property Sort As Integer?
End Class
End Namespace
