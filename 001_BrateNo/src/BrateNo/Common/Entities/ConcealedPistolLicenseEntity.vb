Namespace BrateNo.Common.Entities
''' <summary>
''' One concealed pistol licence application or licence (ConcealedPistolLicenses), tied to the
''' document it was recorded as through DocID.
''' </summary>
Public Class ConcealedPistolLicenseEntity
    Public Property ConcealedPistolLicenseId As Integer
    Public Property Status As Integer?
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property LastName As String
    Public Property Suffix As String
    Public Property BirthDate As Date?
    Public Property PreviousName As String
    Public Property DayPhone As String
    Public Property SSN As String
    Public Property DriverLicenseNumber As String
    Public Property PermitNumber As String
    Public Property ApplicationDate As Date?
    Public Property GunBoardDate As Date?
    Public Property IssueDate As Date?
    Public Property ExpirationDate As Date?
    Public Property SuspendedDate As Date?
    Public Property DeniedDate As Date?
    Public Property Duplicate As Boolean?
    Public Property Renewal As Boolean?
    Public Property ResidentAddress As String
    Public Property ResidentCity As String
    Public Property ResidentZip As String
    Public Property Race As String
    Public Property Sex As Integer?
    Public Property Height As String
    Public Property Weight As Integer?
    Public Property EyeColor As String
    Public Property HairColor As String
    Public Property DocID As Integer?
    Public Property PistolFreeZone As Boolean?
End Class
End Namespace
