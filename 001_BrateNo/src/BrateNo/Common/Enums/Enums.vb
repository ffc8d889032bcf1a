' Two enumerations. The first numbers the wizard's choices and screens, and the second lists field
' identifiers. Step choices 1 to 10 carry explicit numbers, and every later one counts on from 10.
' Field members up to PT55ExemptionNumber carry explicit numbers, grouped by subject in blocks of
' hundreds, and each has a Description attribute with a readable label. The long tail after them
' has neither, so its values run on from 1301 in declaration order. Reordering, inserting or
' removing a member in that tail changes the number of every member that follows it.
Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' Only the first ten members are numbered explicitly. Each member after
    ''' CreateReceipsFromDocuments takes the previous value plus one, so inserting or moving a
    ''' member there renumbers everything below it.
    ''' </summary>
    Public Enum DataIntegrationWizardStep1Choice
        ImagesOnly = 1
        DataOnly = 2
        ImagesAndData = 3
        DataFileWithMappedImages = 4
        InstrumentImport = 5
        CitiesImport = 6
        SubdivisionsImport = 7
        TRSImport = 8
        CustomerImport = 9
        CreateReceipsFromDocuments = 10 'plat book
        ''' <summary>
        ''' DataAndImages counts on from 10 and takes 11. It stays a value distinct from
        ''' ImagesAndData (3) despite the similar name, so the two never compare equal.
        ''' </summary>
        DataAndImages
        SelectExistingDataFile
        UploadNewDataFile
        SearchForImages
        MapToSourceImages
        ''' <summary>
        ''' The screen members run from ReceiptScreen at 16 to CustomerScreen at 21, each one higher
        ''' than the member before it.
        ''' </summary>
        ReceiptScreen
        DecInstrumentScreen
        CitiesScreen
        SubdivisionScreen
        TownshipRangeSectionScreen
        CustomerScreen
        FrontFlipFlat
        ''' <summary>
        ''' By the same counting from 10, Simplifile is 23, CreateBatch is 24 and OpenBatch is 25.
        ''' </summary>
        Simplifile
        CreateBatch
        OpenBatch
        SeparateImportFolder
        CreateOrAttachDocuments
        UpdateCurrentImages
        JudgmentsCurrentJudgmentsAndLiens
        DocumentsWithoutImagesAddingMappedImages
        DocumentsWithImagesAddingMappedImages
        ImportImagesNewDocumentsAndImagesAttachedToExistingDocuments
        ImportImagesNewAndExistingDocumentsFromKTDataFile
        ''' <summary>
        ''' OtherImports is the last and highest member, at 34. A member appended after it would
        ''' take 35.
        ''' </summary>
        OtherImports
    End Enum

    ''' <summary>
    ''' Explicit values are grouped by subject. Core fields use 0 to 41, TRS uses 200, customer 300,
    ''' return-to 400, document-type flags 500, document 600, related documents 800, party addresses
    ''' 900, birth 1100, death 1200 and PT55 1300. The values between these blocks stay unnamed.
    ''' </summary>
    Public Enum DataIntegrationWizardMelriBexFields
        ''' <summary>
        ''' None is 0, which is also the value of an unassigned variable of this enum type. An unset
        ''' mapping therefore reads as None.
        ''' </summary>
        <System.ComponentModel.Description("None")> None = 0
        <System.ComponentModel.Description("Document Number")> DocNumber = 1
        <System.ComponentModel.Description("Book")> Book = 2
        <System.ComponentModel.Description("Page")> Page = 3
        <System.ComponentModel.Description("VolCert/Volume")> VolCert = 4
        <System.ComponentModel.Description("Instrument Name")> InstrumentName = 5
        ''' <summary>
        ''' RecordDateTime (6) holds date and time together. RecordDate (601) and RecordTime (602)
        ''' further down hold the two parts separately.
        ''' </summary>
        <System.ComponentModel.Description("Record Date AND Time")> RecordDateTime = 6
        <System.ComponentModel.Description("Grantor")> Grantor = 7
        <System.ComponentModel.Description("Grantee")> Grantee = 8
        <System.ComponentModel.Description("Section")> Section = 9
        <System.ComponentModel.Description("Township")> Township = 10
        <System.ComponentModel.Description("Range")> Range = 11
        <System.ComponentModel.Description("City")> City = 12
        <System.ComponentModel.Description("Subdivision Name")> SubdivisionName = 13
        <System.ComponentModel.Description("Lot")> Lot = 14
        <System.ComponentModel.Description("Block")> Block = 15
        <System.ComponentModel.Description("Legal Notes")> LegalNotes = 16
        <System.ComponentModel.Description("Legal Sort")> LegalSort = 17
        <System.ComponentModel.Description("Abstract Number")> AbstractNumber = 18
        <System.ComponentModel.Description("Survey Name")> SurveyName = 19
        <System.ComponentModel.Description("Custom 1")> Custom1 = 20
        <System.ComponentModel.Description("Custom 2")> Custom2 = 21
        <System.ComponentModel.Description("Custom 3")> Custom3 = 22
        <System.ComponentModel.Description("Document Date")> DocumentDate = 23
        ''' <summary>
        ''' No member uses 24. DocumentDate is 23 and PartySort is 25, so converting 24 to this type
        ''' gives a value with no name, and Enum.IsDefined returns False for it.
        ''' </summary>
        <System.ComponentModel.Description("Party Sort")> PartySort = 25
        <System.ComponentModel.Description("Quarter Section")> QuarterSection = 26
        <System.ComponentModel.Description("Sixteenth Section")> SixteenthSection = 27
        ''' <summary>
        ''' PartyAndLegalSort is a value of its own, not a combination of PartySort and LegalSort.
        ''' The enum has no Flags attribute, and 25 Or 17 gives 25, not 28.
        ''' </summary>
        <System.ComponentModel.Description("Party & Legal Sort")> PartyAndLegalSort = 28
        <System.ComponentModel.Description("Image Path")> ImagePath = 29
        <System.ComponentModel.Description("Document Notes")> DocumentNotes = 30
        <System.ComponentModel.Description("Consideration Amount")> Consideration = 31
        <System.ComponentModel.Description("Mortgage Amount")> MortgageAmount = 32
        <System.ComponentModel.Description("Instrument Code")> InstrumentCode = 33
        <System.ComponentModel.Description("Book Type ID")> BookTypeID = 34
        <System.ComponentModel.Description("Instrument ID")> InstrumentId = 35

        ''' <summary>
        ''' After SubdivisionDescription (41) the numbering jumps to TRSId at 200, so 42 through 199
        ''' have no name.
        ''' </summary>
        <System.ComponentModel.Description("City ID")> CityId = 36
        <System.ComponentModel.Description("City Name")> CityName = 37
        <System.ComponentModel.Description("Subdivision ID")> SubdivisionId = 38
        <System.ComponentModel.Description("Subdivision Code")> SubdivisionCode = 39
        <System.ComponentModel.Description("Subdivision Condo Flag")> Condo = 40
        <System.ComponentModel.Description("Subdivision Description")> SubdivisionDescription = 41
        <System.ComponentModel.Description("TRS ID")> TRSId = 200
        <System.ComponentModel.Description("Township Direction")> TownshipDirection = 201
        <System.ComponentModel.Description("Range Direction")> RangeDirection = 202
        ''' <summary>
        ''' The customer members fill 300 to 310 without gaps. The combined CustomerCityStateZip
        ''' (310) is a separate value from its three parts at 304, 305 and 306.
        ''' </summary>
        <System.ComponentModel.Description("Customer ID")> CustomerId = 300
        <System.ComponentModel.Description("Customer Name")> CustomerName = 301
        <System.ComponentModel.Description("Customer Address Line 1")> CustomerAddress1 = 302
        <System.ComponentModel.Description("Customer Address Line 2")> CustomerAddress2 = 303
        <System.ComponentModel.Description("Customer City")> CustomerCity = 304
        <System.ComponentModel.Description("Customer State")> CustomerState = 305
        <System.ComponentModel.Description("Customer Zip")> CustomerZip = 306
        <System.ComponentModel.Description("Customer Phone")> CustomerPhone = 307
        <System.ComponentModel.Description("Customer Fax")> CustomerFax = 308
        <System.ComponentModel.Description("Customer Active Flag")> CustomerActiveFlag = 309 'TK-1120
        <System.ComponentModel.Description("Customer City, State Zip")> CustomerCityStateZip = 310 'TK-1120

        ''' <summary>
        ''' The return-to block starts at 401, and 400 itself is unnamed. ReturnCityStateZip (409)
        ''' sits apart from ReturnCity, ReturnState and ReturnZip at 404 to 406.
        ''' </summary>
        <System.ComponentModel.Description("Return To Name")> ReturnTo = 401
        <System.ComponentModel.Description("Return To Address 1")> ReturnAdd1 = 402
        <System.ComponentModel.Description("Return To Address 2")> ReturnAdd2 = 403
        <System.ComponentModel.Description("Return To City")> ReturnCity = 404
        <System.ComponentModel.Description("Return To State")> ReturnState = 405
        <System.ComponentModel.Description("Return To Zip")> ReturnZip = 406
        <System.ComponentModel.Description("Returned Date")> DateReturned = 407
        <System.ComponentModel.Description("Received From")> ReceivedFrom = 408
        <System.ComponentModel.Description("Return To City, State Zip")> ReturnCityStateZip = 409 'TK-1120

        ''' <summary>
        ''' The document-type flags run without gaps from IsDocumentType at 500 to LienSearch at
        ''' 523.
        ''' </summary>
        <System.ComponentModel.Description("Is Document Type")> IsDocumentType = 500
        <System.ComponentModel.Description("Can Release")> CanRelease = 501
        <System.ComponentModel.Description("Restricted")> Restricted = 502
        <System.ComponentModel.Description("Active")> Active = 503
        <System.ComponentModel.Description("Show Main Tab")> ShowMainTab = 504
        <System.ComponentModel.Description("Show Fee Tab")> ShowFeeTab = 505
        <System.ComponentModel.Description("Show Relating Tab")> ShowRelatingTab = 506
        <System.ComponentModel.Description("Show Legals Tab")> ShowLegalsTab = 507
        <System.ComponentModel.Description("Show Extended Tab")> ShowExtendedTab = 508
        <System.ComponentModel.Description("Show Assessor Tab")> ShowAssessorTab = 509
        <System.ComponentModel.Description("Show Collateral Tab")> ShowCollateralTab = 510
        <System.ComponentModel.Description("Document Label")> Doclabel = 511
        <System.ComponentModel.Description("Document Label 2")> DocumentLabel2 = 512
        <System.ComponentModel.Description("Sales Report Flag")> SalesReport = 513
        <System.ComponentModel.Description("ERecord Flag")> ERecord = 514
        <System.ComponentModel.Description("Mortgage Registration Flag")> MortgageRegistration = 515
        <System.ComponentModel.Description("PT55 Flag")> PT55 = 516
        <System.ComponentModel.Description("Has Labels Defined")> HasLabelsDefined = 517
        <System.ComponentModel.Description("Export To iDoc")> ExportToiDoc = 518
        <System.ComponentModel.Description("Show Birth Tab")> ShowBirthTab = 519
        <System.ComponentModel.Description("Show Death Tab")> ShowDeathTab = 520
        <System.ComponentModel.Description("Show Business Registration Tab")> ShowBusinessRegistrationTab = 521
        <System.ComponentModel.Description("Show Notes Tab")> ShowNotesTab = 522
        <System.ComponentModel.Description("Lien Search")> LienSearch = 523 'TK-1150

        ''' <summary>
        ''' The document block uses 600 to 603, and the assessor and related-document fields sit
        ''' alone at 701 and 801 to 803.
        ''' </summary>
        <System.ComponentModel.Description("Document ID")> DocID = 600
        <System.ComponentModel.Description("Record Date (NO TIME)")> RecordDate = 601
        <System.ComponentModel.Description("Record Time (NO DATE)")> RecordTime = 602
        <System.ComponentModel.Description("File Number")> FileNumber = 603
        <System.ComponentModel.Description("Assessor/Parcel #")> AssessorNumber = 701
        <System.ComponentModel.Description("Related Doc Number")> RelatedDocNumber = 801
        <System.ComponentModel.Description("Related Book")> RelatedBook = 802
        <System.ComponentModel.Description("Related Page")> RelatedPage = 803

        ''' <summary>
        ''' The combined city, state and zip members, 903 and 906, are interleaved with the address
        ''' lines. The separate city, state and zip parts come after them, at 907 to 912.
        ''' </summary>
        <System.ComponentModel.Description("Grantor Address Line 1")> GrantorAddress1 = 901
        <System.ComponentModel.Description("Grantor Address Line 2")> GrantorAddress2 = 902
        <System.ComponentModel.Description("Grantor City, State Zip")> GrantorCityStateZip = 903 'TK-1120
        <System.ComponentModel.Description("Grantee Address Line 1")> GranteeAddress1 = 904
        <System.ComponentModel.Description("Grantee Address Line 2")> GranteeAddress2 = 905
        <System.ComponentModel.Description("Grantee City, State Zip")> GranteeCityStateZip = 906 'TK-1120
        <System.ComponentModel.Description("Grantor City")> GrantorCity = 907
        <System.ComponentModel.Description("Grantor State")> GrantorState = 908
        <System.ComponentModel.Description("Grantor Zip")> GrantorZip = 909
        <System.ComponentModel.Description("Grantee City")> GranteeCity = 910
        <System.ComponentModel.Description("Grantee State")> GranteeState = 911
        <System.ComponentModel.Description("Grantee Zip")> GranteeZip = 912

        ''' <summary>
        ''' ChargeTotal is the only member in its block, so 1001 to 1099 are unnamed.
        ''' </summary>
        <System.ComponentModel.Description("Charge Total")> ChargeTotal = 1000

        ''' <summary>
        ''' The birth fields run from 1100 to 1108, and the death fields below run from 1200 to
        ''' 1215.
        ''' </summary>
        <System.ComponentModel.Description("Birth: First Name")> BirthFirstName = 1100
        <System.ComponentModel.Description("Birth: Middle Name")> BirthMiddleName = 1101
        <System.ComponentModel.Description("Birth: Last Name")> BirthLastName = 1102
        <System.ComponentModel.Description("Birth: Mothers Name")> BirthMothersName = 1103
        <System.ComponentModel.Description("Birth: Fathers Name")> BirthFathersName = 1104
        <System.ComponentModel.Description("Birth: Birth City")> BirthCity = 1105
        <System.ComponentModel.Description("Birth: Birth County")> BirthCounty = 1106
        <System.ComponentModel.Description("Birth: Gender")> BirthGender = 1107
        <System.ComponentModel.Description("Birth: Birth Date")> BirthDate = 1108

        <System.ComponentModel.Description("Death: First Name")> DeathFirstName = 1200
        <System.ComponentModel.Description("Death: Middle Name")> DeathMiddleName = 1201
        <System.ComponentModel.Description("Death: Last Name")> DeathLastName = 1202
        <System.ComponentModel.Description("Death: Suffix")> DeathSuffix = 1203
        <System.ComponentModel.Description("Death: Date of Death")> DeathDate = 1204
        <System.ComponentModel.Description("Death: Gender")> DeathGender = 1205
        <System.ComponentModel.Description("Death: Birth Date")> DeathBirthDate = 1206
        <System.ComponentModel.Description("Death: SSN")> DeathSSN = 1207
        <System.ComponentModel.Description("Death: Marital Status")> DeathMaritalStatus = 1208
        <System.ComponentModel.Description("Death: Surviving Spouse")> DeathSurvivingSpouse = 1209
        <System.ComponentModel.Description("Death: Mothers Name")> DeathMothersName = 1210
        <System.ComponentModel.Description("Death: Fathers Name")> DeathFathersName = 1211
        <System.ComponentModel.Description("Death: Place of Death")> DeathPlaceOfDeath = 1212
        <System.ComponentModel.Description("Death: Informant")> DeathInformant = 1213
        <System.ComponentModel.Description("Death: Cemetery")> DeathCemetery = 1214
        <System.ComponentModel.Description("Death: Plot")> DeathPlot = 1215

        ''' <summary>
        ''' PT55ExemptionNumber at 1301 is the last explicit value. Everything after it takes its
        ''' number from its position alone.
        ''' </summary>
        <System.ComponentModel.Description("PT55: Sequence Number")> PT55SequenceNumber = 1300
        <System.ComponentModel.Description("PT55: Exempt")> PT55ExemptionNumber = 1301

''' <summary>
''' From here on, members have no explicit number and no Description attribute. DocumentNumber is
''' 1302 and each later member adds one. VB allows repeated enum values, so giving any member
''' elsewhere an explicit value from 1302 to 1592 would silently duplicate one of these.
''' </summary>
DocumentNumber
DateRecorded
Notes
Comments
StatusCode
ReceiptNumber
TransDate
''' <summary>
''' DocumentId takes 1309, a different value from DocID at 600 in the explicit block.
''' </summary>
DocumentId
DocumentDateRecorded
RecordedYear
EffectiveDate
ReturnName
ReturnAddressLine1
ReturnAddressLine2
ReturnCountry
InstrumentNumber
InstrumentNotes
InstrumentRecorded
LegalBlock
LegalLot
LegalSection
LegalSubSection
LegalTract
LegalMap
LegalQuadrant
PartyName
RelatedPartyName
InstrumentClass
PartiesInstrumentName
InstrumentNameType
InstrumentNameParty
InstrumentNameName
InstrumentNameNamePart
InstrumentNameFirst
InstrumentNameMiddle
InstrumentNameLast
InstrumentNameSuffix
InstrumentNameCompany
''' <summary>
''' InstrumentFrom (1340) and InstrumentTo (1346) each head five name-part members, so
''' InstrumentFromCompany is 1345 and InstrumentToCompany is 1351.
''' </summary>
InstrumentFrom
InstrumentFromFirst
InstrumentFromMiddle
InstrumentFromLast
InstrumentFromSuffix
InstrumentFromCompany
InstrumentTo
InstrumentToFirst
InstrumentToMiddle
InstrumentToLast
InstrumentToSuffix
InstrumentToCompany
GrantorType
GranteeType
State
LoanAmount
LegalType
TownshipRangeSectionAbbreviation
TownshipRangeSectionID
Modified
Archive
CustomerIsActive
CustomerAddressLine1
CustomerAddressLine2
CustomerAttention
RealEstate
RelatedDocumentNumber
RelatedInstrumentCode
PartyAddressLine1
PartyAddressLine2
PartyAddressLine3
GranteePartyAddressLine1
GranteePartyAddressLine2
GranteePartyAddressAttention
PartyAddressCity
PartyAddressState
PartyAddressZip
PartyCity
PartyState
PartyZip
SubdivisionNo
ReceiptItemsReceiptCode
BirthMother
BirthFather
''' <summary>
''' SSN here is 1384, a different value from DeathSSN at 1207.
''' </summary>
SSN
MaritalStatus
SurvivingSpouseName
MotherName
FatherName
PlaceOfDeath
Informant
Cemetery
Plot
''' <summary>
''' SeqNumber (1393) and ExemptionNo (1394) are separate from PT55SequenceNumber (1300) and
''' PT55ExemptionNumber (1301).
''' </summary>
SeqNumber
ExemptionNo
Title
Remarks
MuniCode
GeoRecord
SubKeyWords
GeoAuto
PIN
CommitmentNumber
APN
County
''' <summary>
''' The Doc members are not consecutive values, because other members sit between them. Doc1 is
''' 1405, Doc2 is 1407 and Doc6 is 1415, so a DocN value cannot be found by adding N to Doc1.
''' </summary>
Doc1
Doc1Name
Doc2
Doc2Name
Doc3
Doc4
Doc5
Volume
Instrument
FileNo
Doc6
Doc7
Doc8
Doc9
Doc10
Doc11
Doc12
MainKey
SubKey
DisplayField
''' <summary>
''' Unknown1 to Unknown7 run from 1425 to 1431. Unknown8 is 1437, Unknown9 to Unknown13 are 1443 to
''' 1447, and the bare Unknown at the end is 1592.
''' </summary>
Unknown1
Unknown2
Unknown3
Unknown4
Unknown5
Unknown6
Unknown7
SqFt
SqFtDescription
Year
DocTitle
Amount1
Unknown8
PropertyAddressState
PropertyAddressZipCode
PropertyCounty
ConsiderationAmount
RealPropertyType
Unknown9
Unknown10
Unknown11
Unknown12
Unknown13
LegalDescription
Area
SubdivisionMapNumber
FinancingStatementDebtorAddress1
FinancingStatementDebtorAddress2
AddSec1
AddSec2
AddSec5
AddSec6
AddSec7
AddSec8
AddSec9
TaxlotSearch
MiscSearch
''' <summary>
''' The code members from DRStateCode to AssumedNamesCode run from 1462 to 1477. GuardianshipCode
''' and InjunctionsCode come later, at 1483 and 1484.
''' </summary>
DRStateCode
LandRecordsCode
BirthCode
DeathCode
MarriageCode
AnnulCode
JudgementsCode
AdoptionCode
LiensCode
MortgagesCode
MiscellaneousCode
DeedsCode
MisdemeanorCode
FelonyCode
FirearmsCode
AssumedNamesCode
''' <summary>
''' LegalCustom1 is 1478, unrelated to Custom1 at 20 in the explicit block.
''' </summary>
LegalCustom1
LegalCustom2
LegalCustom3
Fine
Evidence
GuardianshipCode
InjunctionsCode
LegalPhysicalDesc
DoNotPublish
Label
ReceiptNo
CaseNo
CustName
InvoiceNo
Remark
ReceiptTyp
TaxYear
CheckNum
CashierID
Teller
ImageNo
FilingDate
ExecutionDate
PostDate
MiscDate
SubKeySearch
PartiesChecked
PartyType
FinancingStatementFilingDateTime
PartyCode
PartyCommonID
Description
LegalDescriptionNote
PropertyAddressCity
Abbreviation
FinancingStatementDebtorName
InstrumentSubCode
InstrumentCodeDescription
FinancingStatementDebtorCity
LaserPrinterTrackSheetCity
FinancingStatementDebtorState
LaserPrinterTrackSheetState
FinancingStatementDebtorZipCode
LaserPrinterTrackSheetZipCode
Address1
PropertyAddress1
LaserPrinterTrackSheetAddress1
Address2
LaserPrinterTrackSheetAddress2
Zip
Phone
Fax
DateImported
DateModified
BirthPlace
Father
BirthSex
MotherMaidenName
FirstName
LastName
MiddleName
DeathPlace
SequenceNo
BookType
FullNameGrantor
FullNameGrantee
AddressLine1Grantor
AddressLine1Grantee
''' <summary>
''' Null is an ordinary member with the value 1546, not a null reference. A variable of this type
''' can never be Nothing and defaults to None (0).
''' </summary>
Null
DataEntryNotes
CreatedTime
TRSCode
PROVID
CITYIDDIR
PROVTY
PROVIDDIR
LegalCity
LegalCityName
LegalSubdivision
LegalSubdivisionId
LegalCityId
CustomerMasterFileId
CustomerAddress
LocalCode
CanCreateIdentifier
BookTypeIdentifier
ChargeAmount
LastModifiedTime
''' <summary>
''' The underscore-named members run from Subdivision_CityId (1566) to Index_Sort_Order (1589). They
''' are separate values from their unpunctuated counterparts, so Legal_City_Id is 1571 while
''' LegalCityId is 1558.
''' </summary>
Subdivision_CityId
Subdivision_Name
Subdivision_Code
Subdivision_Id
Legal_City_Name
Legal_City_Id
Legal_Subdivision_Name
Legal_Subdivision_Code
Legal_Subdivision_ID
Document_Notes
Party_Note
Legal_Township
Legal_Range
Legal_Section
Legal_Description_Id
''' <summary>
''' Document_Mapped_Image_Path is 1581, a separate value from ImagePath at 29.
''' </summary>
Document_Mapped_Image_Path
Document_Document_Date
Document_Recording_Date
Party_Grantee_Name
Party_Grantor_Name
Legal_Quarter_Section
Legal_Sixteenth_Section
DOCUMENTDB_Document_Date
Index_Sort_Order
''' <summary>
''' ImageFileName and ImageFolder take 1590 and 1591.
''' </summary>
ImageFileName
ImageFolder
''' <summary>
''' Unknown is the last and highest member, at 1592. A member appended after it would take 1593.
''' </summary>
Unknown
    End Enum

End Namespace
