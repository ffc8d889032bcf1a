' Numbers the fields that request, indexing, legal, contact and return-to data carry, grouped into
' value bands: 1–77 marriage requests, 80–95 birth, death and deceased details, 500s grantor and
' grantee, 600s legal, 700s customer contact, 800s return-to and title, then 900, 1000 and the
' 1100s for parcel, extended and table indexing. Explicit values keep each labelled number fixed
' whatever the member order. Only the trailing unlabelled block relies on implicit numbering.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum MelriBexFields

#Region "Marriage License Requests"

        ''' <summary>
        ''' MarriageParty1FirstName is 1, so 0 names no field and an unset value matches nothing.
        ''' </summary>
        <Description("Marriage Party 1 First Name")> MarriageParty1FirstName = 1
        <Description("Marriage Party 1 Last Name")> MarriageParty1LastName = 2
        <Description("Marriage Party 2 First Name")> MarriageParty2FirstName = 3
        <Description("Marriage Party 2 Last Name")> MarriageParty2LastName = 4

        ''' <summary>
        ''' Address lines sit at 10 and 20, leaving 5 to 9 and 11 to 19 unused within the marriage
        ''' band.
        ''' </summary>
        <Description("Marriage Party 1 Address Line 1")> MarriageParty1AddressLine1 = 10
        <Description("Marriage Party 2 Address Line 1")> MarriageParty2AddressLine1 = 20

        ''' <summary>
        ''' The member is named CeremonyDate, while its label reads Marriage Date.
        ''' </summary>
        <Description("Marriage Date")> CeremonyDate = 30

        ''' <summary>
        ''' Relation choices take 40 to 49, and RelationSelection has its own value of 50.
        ''' </summary>
        <Description("Relation - Self")> RelationSelf = 40
        <Description("Relation - Spouse")> RelationSpouse = 41
        <Description("Relation - Grandchild")> RelationGrandchild = 42
        <Description("Relation - AuthorizedAgent")> RelationAuthorizedAgent = 43
        <Description("Relation - Sister")> RelationSister = 44
        <Description("Relation - Brother")> RelationBrother = 45
        <Description("Relation - Child")> RelationChild = 46
        <Description("Relation - Parent")> RelationParent = 47
        <Description("Relation - Grandparent")> RelationGrandparent = 48
        <Description("Relation - Other")> RelationOther = 49
        <Description("Relation Selection")> RelationSelection = 50

        <Description("Number Of Copies")> NumberOfCopies = 60

        ''' <summary>
        ''' Requested-by details run contiguously from 70 to 77.
        ''' </summary>
        <Description("Requested By - Name")> RequestedByName = 70
        <Description("Requested By - Street1")> RequestedByStreet1 = 71
        <Description("Requested By - Street2")> RequestedByStreet2 = 72

        <Description("Requested By - City")> RequestedByCity = 73
        <Description("Requested By - State")> RequestedByState = 74
        <Description("Requested By - Zip")> RequestedByZip = 75
        <Description("Requested By - Phone")> RequestedByPhone = 76
        <Description("Requested By - Email")> RequestedByEmail = 77

#End Region

#Region "Birth & Death Certificate Requests - Death is MelriBex Only"

        ''' <summary>
        ''' 81 is skipped: FirstName is 80 and MiddleName is 82.
        ''' </summary>
        <Description("First Name")> FirstName = 80
        <Description("Middle Name")> MiddleName = 82
        <Description("Last Name")> LastName = 83

        <Description("Date of Birth")> DateOfBirth = 84
        <Description("Parent 1 Full Name")> Parent1FullName = 85
        <Description("Parent 2 Full Name")> Parent2FullName = 86
        <Description("Gender")> Gender = 87

#End Region

#Region "Deceased"

        ''' <summary>
        ''' Legacy, not used
        ''' </summary>
        <Description("Death Date")> DeathDate = 90
        ''' <summary>
        ''' Deceased details continue from PlaceOfDeath at 91 to SurvivingSpouseName at 95.
        ''' </summary>
        <Description("Place of Death")> PlaceOfDeath = 91

        <Description("Cemetery")> Cemetery = 92

        <Description("Cemetery Plot")> Plot = 93

        <Description("Informant of Death")> Informant = 94
        <Description("Surviving Spouse Name")> SurvivingSpouseName = 95

#End Region

#Region "Shared Indexing Fields"

        ''' <summary>
        ''' Grantor fields span 500 to 505, and grantee fields mirror them at 520 to 525. So a
        ''' grantee value is its grantor counterpart plus 20; for example, GrantorCity is 503 and
        ''' GranteeCity is 523.
        ''' </summary>
        <Description("Grantor Name")> GrantorName = 500
        <Description("Grantor Address Line 1")> GrantorAddressLine1 = 501
        <Description("Grantor Address Line 2")> GrantorAddressLine2 = 502
        <Description("Grantor City")> GrantorCity = 503
        <Description("Grantor State")> GrantorState = 504
        <Description("Grantor Zip")> GrantorZip = 505

        <Description("Grantee Name")> GranteeName = 520
        <Description("Grantee Address Line 1")> GranteeAddressLine1 = 521
        <Description("Grantee Address Line 2")> GranteeAddressLine2 = 522
        <Description("Grantee City")> GranteeCity = 523
        <Description("Grantee State")> GranteeState = 524
        <Description("Grantee Zip")> GranteeZip = 525


#End Region

#Region "Legal"

        ''' <summary>
        ''' Legal fields run contiguously from 600 to 614. LegalCompare and LegalNotes sit between
        ''' the named legal parts and the three custom ones.
        ''' </summary>
        <Description("City")> City = 600
        <Description("Subdivision")> Subdivision = 601
        <Description("Block")> Block = 602
        <Description("Lot")> Lot = 603
        <Description("Township")> Township = 604
        <Description("Section")> Section = 605
        <Description("Range")> Range = 606
        <Description("Legal")> Legal = 607
        <Description("Legal Compare")> LegalCompare = 608
        <Description("Legal Notes")> LegalNotes = 609
        <Description("Custom Legal 1")> CustomLegal1 = 610
        <Description("Custom Legal 2")> CustomLegal2 = 611
        <Description("Custom Legal 3")> CustomLegal3 = 612
        <Description("Abstract Number")> AbstractNumber = 613
        <Description("Survey Name")> SurveyName = 614

#End Region

#Region "Contacts"

        ''' <summary>
        ''' 707 is skipped: CustomerPhone is 706 and CustomerEmail is 708.
        ''' </summary>
        <Description("Customer Name")> CustomerName = 700
        <Description("Customer Address Line 1")> CustomerAddress1 = 701
        <Description("Customer Address Line 2")> CustomerAddress2 = 702
        <Description("Customer City")> CustomerCity = 703
        <Description("Customer State")> CustomerState = 704
        <Description("Customer Zip")> CustomerZip = 705
        <Description("Customer Phone")> CustomerPhone = 706
        <Description("Customer Email")> CustomerEmail = 708

#End Region

#Region "Title & Return To"

        ''' <summary>
        ''' Return-to fields take 800 to 805, and document details continue at 806 to 810 in the
        ''' same band.
        ''' </summary>
        <Description("Return To Name")> ReturnToName = 800
        <Description("Return To Address Line 1")> ReturnToAddress1 = 801
        <Description("Return To Address Line 2")> ReturnToAddress2 = 802
        <Description("Return To City")> ReturnToCity = 803
        <Description("Return To State")> ReturnToState = 804
        <Description("Return To Zip")> ReturnToZip = 805
        <Description("Document Notes")> DocumentNotes = 806

        <Description("File Number")> FileNumber = 807
        <Description("Consideration")> Consideration = 808
        <Description("Mortgage Amount")> MortgageAmount = 809
        <Description("Classes")> Classes = 810

#End Region

        ''' <summary>
        ''' ParcelNumber and ExtendedFields each stand alone, at 900 and 1000.
        ''' </summary>
        <Description("Parcel Number")> ParcelNumber = 900

        <Description("Extended Field Values")> ExtendedFields = 1000

#Region "Table Indexing"

        ''' <summary>
        ''' Table indexing steps by 10: Book is 1100, Page 1110 and VolCert 1120.
        ''' </summary>
        <Description("Book")> Book = 1100
        <Description("Page")> Page = 1110
        <Description("VolCert")> VolCert = 1120

#End Region
''' <summary>
''' From here on, members have no explicit value or Description, so each takes the previous value
''' plus one. ERequestRequestedByAuthorizationId is 1121 and MelriBexFieldId at the end is 1179, so
''' inserting, removing or reordering any of them shifts every value after it.
''' </summary>
ERequestRequestedByAuthorizationId
ERequestRequestedByEmail
ERequestRequestedByPhone
ERequestRequestedByFirstName
ERequestRequestedByMiddleInitial
ERequestRequestedByLastName
''' <summary>
''' Visual Basic names ignore case, so a new member that differs from one here only in the case of
''' its first letter would clash with it.
''' </summary>
eRequestRequestedByTitle
eRequestRequestedByCompany
eRequestRequestedByStreetAddress1
eRequestRequestedByStreetAddress2
eRequestRequestedByCity
''' <summary>
''' eRequestNumberOfCopies is 1132, a different value from NumberOfCopies at 60.
''' </summary>
eRequestNumberOfCopies
eRequestRequestedBy
eRequestRequestedByAddress1
eRequestRequestedByAddress2
eRequestRequestedByAddressCity
eRequestRequestedByState
eRequestRequestedByZip
eRequestRequestedByPhoneNumber
''' <summary>
''' FirstParty fields take 1140 to 1145, and SecondParty fields take 1146 to 1151.
''' </summary>
FirstPartyName
FirstPartyAddressLine1
FirstPartyAddressLine2
FirstPartyCity
FirstPartyState
FirstPartyZip
SecondPartyName
SecondPartyAddressLine1
SecondPartyAddressLine2
SecondPartyCity
SecondPartyState
SecondPartyZip
''' <summary>
''' InstrumentBook and InstrumentPage are 1152 and 1153, separate from Book at 1100 and Page at
''' 1110.
''' </summary>
InstrumentBook
InstrumentPage
InstrumentRecordingNo
ClassName
''' <summary>
''' ReturnToAddressLine1 is 1156, a separate member from ReturnToAddress1 at 801.
''' </summary>
ReturnToAddressLine1
ReturnToAddressLine2
ReceiptToName
ReceiptToEmail
ReceiptToPhone
ReceiptToAddressLine1
ReceiptToAddressLine2
ReceiptToCity
ReceiptToState
ReceiptToZip
Notes
''' <summary>
''' CityName is 1167 and is not City at 600. These legal names parallel the 600 band but take values
''' from 1167 to 1176.
''' </summary>
CityName
SubdivisionName
LotName
BlockName
SectionName
LegalCustom1
LegalCustom2
LegalCustom3
LegalAbstractNumber
LegalSurveyName
''' <summary>
''' AssessorNumber and AssessorNumbers differ only by the trailing s and are 1177 and 1178.
''' </summary>
AssessorNumber
AssessorNumbers
MelriBexFieldId
    End Enum
End Namespace
