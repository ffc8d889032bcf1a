Namespace BrateNo.Common.Entities
''' <summary>
''' One row of dbo.MarriageLicense. Nullable properties mirror nullable columns, so Nothing means no
''' stored value, not zero, False or an empty date.
''' </summary>
Public Class MarriageLicenseEntity 'dbo.MarriageLicense
    ''' <summary>
    ''' Not nullable, so a new entity holds 0 until a key is assigned.
    ''' </summary>
    Public Property LicenseID As Integer 'LicenseID, int, Not Nullable
    ''' <summary>
    ''' Nothing here enforces the nvarchar lengths noted on string properties; longer values are
    ''' left to callers or the database to reject.
    ''' </summary>
    Public Property LicenseNumber As String 'LicenseNumber, nvarchar(25), Nullable
    Public Property ApplicationDate As Date? 'ApplicationDate:@dt, datetime, Nullable
    Public Property MarriageDate As Date? 'MarriageDate, datetime, Nullable
    '    PermitDate, datetime, Nullable : NOT IN USE
    '    PolicyNumber, nvarchar(50), Nullable : NOT IN USE
    Public Property IssuedBy As Integer? 'IssuedBy, int, Nullable
    Public Property IssuedByTitle As String 'IssuedByTitle, nvarchar(200), Nullable
    Public Property IssuedByCounty As String 'IssuedByCounty, nvarchar(200), Nullable
    ''' <summary>
    ''' PrintStats and AreApplicantsRelated map to non-nullable bits, so they read False when never
    ''' set rather than Nothing.
    ''' </summary>
    Public Property PrintStats As Boolean 'PrintStats, bit, Not Nullable
    Public Property DocumentID As Integer? 'DocumentID, int, Nullable
    Public Property ReceiptID As Integer? 'ReceiptID, int, Nullable
    Public Property CeremonyType As String 'CeremonyType:@varCharFalse, nvarchar(200), Nullable
    '  Decedents, nvarchar(200), Nullable : NOT IN USE
    Public Property AreApplicantsRelated As Boolean 'AreApplicantsRelated, bit, Not Nullable
    Public Property MaritalStatus As String 'MaritalStatus:@varCharFalse, nvarchar(200), Nullable
    Public Property HowRelated As String 'HowRelated: @varCharFalse, nvarchar(200), Nullable
    Public Property CeremonyCity As String 'CeremonyCity, nvarchar(200), Nullable
    Public Property CeremonyCounty As String 'CeremonyCounty, nvarchar(200), Nullable
    Public Property RecordedDocID As Integer? 'RecordedDocID, int, Nullable
    Public Property CeremonyState As Integer? 'CeremonyState, int, Nullable
    Public Property ReturnedDate As Date? 'ReturnedDate, datetime, Nullable
    Public Property ReturnedBy As Integer? 'ReturnedBy, int, Nullable
    Public Property ReturnedByTitle As String 'ReturnedByTitle, nvarchar(200), Nullable
    Public Property ResidenceStreet As String 'ResidenceStreet, nvarchar(200), Nullable
    Public Property ResidenceCity As String 'ResidenceCity, nvarchar(200), Nullable
    Public Property ResidenceState As Integer? 'ResidenceState, int, Nullable
    Public Property ResidenceZip As String 'ResidenceZip, nvarchar(20), Nullable
    ''' <summary>
    ''' Three-state: Nothing means no answer was recorded and must not be treated as False.
    ''' </summary>
    Public Property HadCounseling As Boolean? 'HadCounseling, bit, Nullable
    Public Property IssueDate As Date? 'IssueDate, datetime, Nullable
    Public Property MarriageLocation As String 'MarriageLocation, nvarchar(500), Nullable
    '   Officiator, nvarchar(200), Nullable : NOT IN USE
    Public Property RecordedDate As Date? 'RecordedDate, datetime, Nullable
    Public Property RecordedBy As Integer? 'RecordedBy, int, Nullable
    Public Property RecordedByTitle As String 'RecordedByTitle, nvarchar(200), Nullable
    Public Property MailToStreet As String 'MailToStreet, nvarchar(200), Nullable
    Public Property MailToCity As String 'MailToCity, nvarchar(100), Nullable
    Public Property MailToState As Integer? 'MailToState, int, Nullable
    Public Property MailToZip As String 'MailToZip, nvarchar(10), Nullable
    Public Property CeremonyPerformedBy As String 'CeremonyPerformedBy, nvarchar(200), Nullable
    Public Property MarriageType As Integer? 'MarriageType, int, Nullable
    ''' <summary>
    ''' Both waiver flags are Boolean?, so checks must handle Nothing separately from False.
    ''' </summary>
    Public Property FiveDayWaiver As Boolean? 'FiveDayWaiver, bit, Nullable
    Public Property ThreeDayWaiver As Boolean? 'ThreeDayWaiver, bit, Nullable
    Public Property IsResident As Boolean? 'IsResident, bit, Nullable
    Public Property MOMSApplicationID As String 'MOMS ApplicationID, nvarchar(200), Nullable
    Public Property MasterControlNumber As String
    Public Property ContactEmailAddress As String
    Public Property LastModDateTime As Date?
    Public Property MarriageNotes As String
    Public Property IsDirectIndexed As Boolean = False
End Class
End Namespace
