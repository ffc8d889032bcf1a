' Holds one row of a concealed pistol license renewal report as plain settable properties with no
' logic of their own. Most dates are kept as strings, and sex and status each appear as both a
' nullable code and a text form.
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.Reports.POCO
    Public Class CPLRenewalReportItem
        Public Property ApplicationDate As String
        Public Property BirthDate As String
        Public Property ConcealedPistolLicenseID As Integer
        Public Property DayPhone As String
        Public Property DeniedDate As String
        Public Property DecryptedSSN As String
        ''' <summary>
        ''' Unlike ConcealedPistolLicenseID, this may be Nothing, so readers must check HasValue
        ''' before using it.
        ''' </summary>
        Public Property DocumentID As Integer?
        Public Property DocumentNumber As String
        Public Property DriverLicenseNumber As String
        Public Property Duplicate As Boolean
        Public Property ExpirationDate As String
        Public Property EyeColor As String
        Public Property LastName As String
        Public Property FirstName As String
        Public Property GunBoardDate As String
        Public Property HairColor As String
        Public Property Height As String
        Public Property InstrumentName As String
        Public Property InstrumentTypeID As Integer
        Public Property IssueDate As String
        Public Property MiddleName As String
        Public Property PermitNumber As String
        Public Property PistolFreeZone As Boolean
        Public Property PreviousName As String
        Public Property Race As String
        ''' <summary>
        ''' This is the only property typed as a date, so it is the only one that can be sorted or
        ''' compared as a date without parsing.
        ''' </summary>
        Public Property RecordDateTime As Date?
        Public Property Renewal As Boolean
        Public Property ResidentAddress As String
        Public Property ResidentCity As String
        Public Property ResidentZip As String
        Public Property Sex As Integer?
        ''' <summary>
        ''' Nothing here sets SexString from Sex, so whoever fills the row must set both.
        ''' </summary>
        Public Property SexString As String
        Public Property SSN As String
        Public Property Status As Integer?
        ''' <summary>
        ''' StatusString is likewise independent of Status and must be set alongside it.
        ''' </summary>
        Public Property StatusString As String
        Public Property Suffix As String
        Public Property SuspendedDate As String
        Public Property Weight As Integer?
    End Class
End Namespace
