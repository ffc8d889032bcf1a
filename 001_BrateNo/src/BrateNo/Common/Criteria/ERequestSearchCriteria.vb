' Plain data holders for eRequest searches: one class each for marriage, birth and death criteria,
' plus one that carries fields from all three record kinds at once. No class contains logic; every
' member is an auto-implemented property, so nothing here validates date ranges, trims names or
' keeps HasCriteria in step with the other fields. The imported enums namespace supplies
' SearchTypes and ERequestType.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Criteria
    ''' <summary>
    ''' Unlike the birth and death classes, this one has no SearchTypes properties, so its name
    ''' fields carry no per-field match mode.
    ''' </summary>
    Public Class eRequestMarriageSearchCriteria
        ' Ceremony Date range
        Public Property CeremonyDateFrom As DateTime?
        Public Property CeremonyDateTo As DateTime?

        ' Application Date range
        Public Property ApplicationDateFrom As DateTime?
        Public Property ApplicationDateTo As DateTime?

        ' Party 1 fields
        Public Property Party1FirstName As String
        Public Property Party1MiddleName As String
        Public Property Party1LastName As String
        ''' <summary>
        ''' A single nullable date, not a range, unlike the ceremony and application dates.
        ''' </summary>
        Public Property Party1DOB As DateTime?

        ' Party 2 fields
        Public Property Party2FirstName As String
        Public Property Party2MiddleName As String
        Public Property Party2LastName As String
        Public Property Party2DOB As DateTime?

        ' Flag to indicate if search criteria exists
        Public Property HasCriteria As Boolean
    End Class

    ''' <summary>
    ''' Child names and the two parents each pair with a SearchTypes property further down.
    ''' </summary>
    Public Class ERequestBirthSearchCriteria
        ' Birth details
        Public Property BirthDateFrom As DateTime?
        Public Property BirthDateTo As DateTime?
        Public Property BirthCity As String
        Public Property BirthCounty As String

        ' Child details
        Public Property FirstName As String
        Public Property MiddleName As String
        Public Property LastName As String
        Public Property Suffix As String

        ' Parent details
        Public Property Parent1 As String
        Public Property Parent2 As String

        ' Gender 
        Public Property Gender As String

        ' Flag to indicate if search criteria exists
        Public Property HasCriteria As Boolean

        ' Search type properties
        Public Property FirstNameSearchType As SearchTypes
        ''' <summary>
        ''' SearchTypes is an enum, so an unset property holds the enum's zero value rather than
        ''' Nothing.
        ''' </summary>
        Public Property MiddleNameSearchType As SearchTypes
        Public Property LastNameSearchType As SearchTypes
        Public Property Parent1SearchType As SearchTypes
        Public Property Parent2SearchType As SearchTypes
    End Class

    Public Class ERequestDeathSearchCriteria
        ' Death details
        Public Property DeathDateFrom As DateTime?
        Public Property DeathDateTo As DateTime?

        ' Personal details
        Public Property FirstName As String
        Public Property MiddleName As String
        Public Property LastName As String
        Public Property Gender As String
        ''' <summary>
        ''' Kept as a free-form string; no format or length is enforced.
        ''' </summary>
        Public Property SSN As String

        ' Flag to indicate if search criteria exists
        Public Property HasCriteria As Boolean

        ' Search type properties
        Public Property FirstNameSearchType As SearchTypes
        Public Property MiddleNameSearchType As SearchTypes
        Public Property LastNameSearchType As SearchTypes
    End Class

    ''' <summary>
    ''' Marriage, birth and death fields sit side by side in one object, with FormType and
    ''' DocumentId beside the marriage fields.
    ''' </summary>
    Public Class ERequestAutoSearchCriteria
        ' Marriage Document Details
        Public Property MarriageParty1FirstName As String
        Public Property MarriageParty2FirstName As String
        Public Property MarriageParty1LastName As String
        Public Property MarriageParty2LastName As String
        Public Property MarriageParty1StreetAddressLine1 As String
        Public Property MarriageParty2StreetAddressLine1 As String
        Public Property MarriageCeremonyDate As DateTime?
        Public Property FormType As ERequestType
        ''' <summary>
        ''' Nullable, so a missing document id stays Nothing instead of defaulting to zero.
        ''' </summary>
        Public Property DocumentId As Integer?

        ' Birth Document Details
        Public Property FirstName As String
        Public Property MiddleName As String
        Public Property LastName As String
        Public Property DateOfBirth As DateTime?
        ''' <summary>
        ''' Each parent is one full-name string here, while the birth criteria class keeps Parent1
        ''' and Parent2 with separate search types.
        ''' </summary>
        Public Property Parent1FullName As String
        Public Property Parent2FullName As String
        Public Property Gender As String

        ' Death Document Details
        Public Property DeathDate As DateTime?
        Public Property PlaceOfDeath As String
        Public Property Cemetery As String
        Public Property Plot As String
        Public Property Informant As String
        Public Property SurvivingSpouseName As String

    End Class
End Namespace
