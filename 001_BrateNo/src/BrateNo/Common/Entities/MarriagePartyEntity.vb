' Holds, with no behavior, the data recorded for one party to a marriage license: current and
' earlier names, home and alternate addresses, birth details, prior-marriage answers, ethnicity
' flags and contact details.
Namespace BrateNo.Common.Entities
Public Class MarriagePartyEntity
    Public Property PartyId As Integer
    ''' <summary>
    ''' Nullable, so a party can exist before it is linked to a license, while PartyId reads 0 until
    ''' it is assigned.
    ''' </summary>
    Public Property LicenseId As Integer?

    ''' <summary>
    ''' Not nullable, so an unset Type reads as 0 rather than as missing.
    ''' </summary>
    Public Property Type As Int32
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property LastName As String
    Public Property MaidenName As String
    Public Property Ssn As String
    Public Property Street As String
    Public Property City As String
    ''' <summary>
    ''' State and the other Integer? fields hold numeric codes, with Nothing meaning no value was
    ''' set.
    ''' </summary>
    Public Property State As Integer?
    Public Property Zip As String
    Public Property Pob As Integer?
    Public Property Dob As Date?
    Public Property MarriageCount As Integer?
    ''' <summary>
    ''' DateEnded is a typed Date?, while ApproximateEndDate below is a String and so can hold text
    ''' that is not a valid date.
    ''' </summary>
    Public Property DateEnded As Date?
    Public Property Education As Integer?
    Public Property College As Integer?
    Public Property PrevEndReasonId As Integer?
    Public Property RaceId As Integer?
    Public Property ProofTypeId As Integer?

    Public Property Birthplace As String
    Public Property CourtType As String

    Public Property PrevMarriageLocation As String
    Public Property County As String
    Public Property ProofDescription As String
    Public Property BirthName As String
    ''' <summary>
    ''' Boolean? keeps three states: True, False, and Nothing when unset.
    ''' </summary>
    Public Property InCityLimits As Boolean?
    Public Property AlternateStreet As String
    Public Property AlternateCity As String
    Public Property AlternateState As Integer?
    Public Property AlternateZip As String
    Public Property AltInCityLimits As Boolean?
    Public Property AlternateCounty As String
    Public Property AltFirstName As String
    Public Property AltMiddleName As String
    Public Property AltLastName As String

    Public Property PrevFirstName As String
    Public Property PrevMiddleName As String
    Public Property PrevLastName As String
    ''' <summary>
    ''' Plain Boolean, so it reads False when never set and cannot tell unset apart from False.
    ''' </summary>
    Public Property HasFelonyConviction As Boolean
    Public Property FelonyLocation As String
    Public Property ApproximateEndDate As String

    Public Property BirthCity As String
    Public Property BirthCounty As String
    Public Property TelephoneNumber As String
    Public Property EmailAddress As String

    Public Property DivorcedLast30 As Boolean?

    Public Property EitherMarried As Boolean?

    Public Property DelinquentSupport As Boolean?

    Public Property RelatedToApplicant As Boolean?

    Public Property ProofAge As Integer?
    Public Property Suffix As String

    Public Property Gender As Integer?

    Public Property Classification As Integer?

    Public Property PreviousPartner As String

    Public Property IsFirstMarriage As Boolean?
    Public Property OtherNotMarried As Boolean?
    Public Property VoluntaryContribution As Boolean?
    Public Property PlaceOfBirthForeignState As String
    ''' <summary>
    ''' These ethnicity flags are independent Booleans, so several can be True at once, and
    ''' OtherHispanic is the only text field among them.
    ''' </summary>
    Public Property PuertoRican As Boolean
    Public Property OtherSpanish As Boolean
    Public Property Mexican As Boolean
    Public Property Cuban As Boolean
    Public Property OtherHispanic As String
    Public Property NotHispanic As Boolean
    Public Property ChoseNotToAnswerEthnicity As Boolean

    Public Property Confidentiality As Boolean
End Class
End Namespace
