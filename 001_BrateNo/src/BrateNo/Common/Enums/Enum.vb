Imports System.ComponentModel

Namespace BrateNo.Common.Enums

    ''' <summary>
    ''' There is no member for 0, so a field of this type left at its default holds a value with no
    ''' name. The same holds for MarriageFields and MenuItemTypes.
    ''' </summary>
    Public Enum MarriageFieldTypes
        ''' <summary>
        ''' The explicit values here run 1 to 14 with no gaps, one section per number, and they are
        ''' fixed numbers: renumbering any of them changes what a stored value means.
        ''' </summary>
        ApplicationInformation = 1
        PartyIndividualInformation = 2
        PartyAddressInformation = 3
        PartyPreviousAddressInformation = 4
        PartyStatisticalInformation = 5
        PartyAdditionalInformation = 6
        PartyPreviousMarriageInformation = 7
        PartyParentInformation = 8
        MailExecutedLicenseToInformation = 9
        CeremonyAndOtherInformation = 10
        AddressAfterMarriageInformation = 11
        OfficiantInformation = 12
        RecordingAndFilingInformation = 13
        WitnessInformation = 14
        ''' <summary>
        ''' StateSpecificInformation has no explicit value, so it takes one more than
        ''' WitnessInformation (14) and is 15. Then CustomerInformation is 16, Race is 17 and Parent
        ''' is 18. Adding an unnumbered member above this line, or changing 14, moves all four.
        ''' </summary>
        StateSpecificInformation
        CustomerInformation
        ''' <summary>
        ''' This Race is 17 in MarriageFieldTypes, while MarriageFields.Race works out to 138.
        ''' Converting a number from one enum to the other does not carry the name across.
        ''' </summary>
        Race
        Parent
    End Enum

    ''' <summary>
    ''' Values run from 1 to 131 without gaps and are numbered in the order members were added, not
    ''' by group. IssueTime (112) and ApplicationTime (126) sit among party and officiant fields. A
    ''' new field takes the next unused number, and existing numbers must not change.
    ''' </summary>
    Public Enum MarriageFields
        ''' <summary>
        ''' Each value here is set by hand, starting with LicenseNumber at 1. A member keeps its
        ''' number even when members are reordered, but only as long as it has an explicit value.
        ''' </summary>
        LicenseNumber = 1
        ApplicationDate = 2
        MarriageDate = 3
        IssuedBy = 4
        IssuedByTitle = 5
        IssuedByCounty = 6
        PrintStats = 7
        DocID = 8
        ReceiptID = 9
        CeremonyType = 10
        AreApplicantsRelated = 11
        MaritalStatus = 12
        HowRelated = 13
        CeremonyCity = 14
        CeremonyCounty = 15
        RecordedDocID = 16
        CeremonyState = 17
        ReturnedDate = 18
        ReturnedBy = 19
        ReturnedByTitle = 20
        ResidenceStreet = 21
        ResidenceCity = 22
        ResidenceState = 23
        ResidenceZip = 24
        HadCounseling = 25
        IssueDate = 26
        MarriageLocation = 27
        RecordedDate = 28
        RecordedBy = 29
        RecordedByTitle = 30
        MailToStreet = 31
        MailToCity = 32
        MailToState = 33
        MailToZip = 34
        CeremonyPerformedBy = 35
        MarriageType = 36
        FiveDayWaiver = 37
        ThreeDayWaiver = 38
        IsResident = 39
        ''' <summary>
        ''' The fields whose names start with Party begin here at 40 and run unbroken to
        ''' PartyParentMaidenName at 111. PartyBirthplaceForeignState (128), PartyHispanicOrigin
        ''' (129) and PartyConfidential (131) come after that run.
        ''' </summary>
        PartyType = 40
        PartyFirstName = 41
        PartyMiddleName = 42
        PartyLastName = 43
        PartyMaidenName = 44
        PartySSN = 45
        PartyStreet = 46
        PartyCity = 47
        PartyState = 48
        PartyZip = 49
        PartyPlaceOfBirth = 50
        PartyDOB = 51
        PartyMarriageCount = 52
        PartyDateEnded = 53
        PartyEducation = 54
        PartyCollege = 55
        PartyPreviousMarriageEndReason = 56
        PartyRace = 57
        PartyProofType = 58
        ''' <summary>
        ''' PartyBirthplace (59) is a separate value from PartyPlaceOfBirth (50) and PartyBirthCity
        ''' (81). A Select Case on one of them does not match the others.
        ''' </summary>
        PartyBirthplace = 59
        PartyCourtType = 60
        PartyPreviousMarriageLocation = 61
        PartyCounty = 62
        PartyProofDescription = 63
        PartyBirthName = 64
        PartyInCityLimits = 65
        PartyAlternateStreet = 66
        PartyAlternateCity = 67
        PartyAlternateState = 68
        PartyAlternateZip = 69
        PartyAltInCityLimits = 70
        PartyAlternateCounty = 71
        PartyAlternateFirstName = 72
        PartyAlternateMiddleName = 73
        PartyAlternateLastName = 74
        PartyPreviousFirstName = 75
        PartyPreviousMiddleName = 76
        PartyPreviousLastName = 77
        PartyHasFelonyConviction = 78
        PartyFelonyLocation = 79
        PartyApproximateEndDate = 80
        PartyBirthCity = 81
        PartyBirthCounty = 82
        PartyTelephoneNumber = 83
        PartyEmailAddress = 84
        PartyDivorcedLast30 = 85
        PartyEitherMarried = 86
        PartyDelinquentSupport = 87
        PartyRelatedToApplicant = 88
        PartyProofAge = 89
        PartyGender = 90
        PartyClassification = 91
        PartySuffix = 92
        PartyPreviousPartner = 93
        PartyIsFirstMarriage = 94
        PartyOtherNotMarried = 95
        PartyVoluntaryContribution = 96
        PartyAge = 97
        PartyMaritalStatus = 98
        PartyNotPresentlyMarried = 99
        ''' <summary>
        ''' PartyParentType through PartyParentMaidenName take the twelve consecutive values 100 to
        ''' 111.
        ''' </summary>
        PartyParentType = 100
        PartyParentFirstName = 101
        PartyParentMiddleName = 102
        PartyParentLastName = 103
        PartyParentFullName = 104
        PartyParentCity = 105
        PartyParentState = 106
        PartyParentPOB = 107
        PartyParentLocation = 108
        PartyParentAddress = 109
        PartyParentZip = 110
        PartyParentMaidenName = 111
        IssueTime = 112
        ''' <summary>
        ''' The witness fields take 113 to 116, and Witness itself sits apart at 130. The two do not
        ''' share a number.
        ''' </summary>
        WitnessFullName = 113
        WitnessCity = 114
        WitnessCounty = 115
        WitnessState = 116
        ''' <summary>
        ''' The officiant fields take the nine consecutive values 117 to 125, from
        ''' OfficiantFirstName to OfficiantCredentialsRecorded.
        ''' </summary>
        OfficiantFirstName = 117
        OfficiantLastName = 118
        OfficiantTitle = 119
        OfficiantStreet = 120
        OfficiantCity = 121
        OfficiantState = 122
        OfficiantZip = 123
        OfficiantPhone = 124
        OfficiantCredentialsRecorded = 125
        ApplicationTime = 126
        LicenseNotes = 127
        PartyBirthplaceForeignState = 128
        PartyHispanicOrigin = 129
        Witness = 130
        PartyConfidential = 131
        ''' <summary>
        ''' Description has no explicit value, so it continues from PartyConfidential (131) and is
        ''' 132. Each later member adds one: Notes is 133, PartyForeignState 134, Suffix 135 and
        ''' ParentCityAndState 144. Reordering or inserting lines in this tail changes these
        ''' numbers.
        ''' </summary>
        Description
        Notes
        PartyForeignState
        ''' <summary>
        ''' Suffix (135) and PartySuffix (92) are different values. The same holds for ParentType
        ''' (142) against PartyParentType (100).
        ''' </summary>
        Suffix
        PhoneNumber
        ''' <summary>
        ''' Sex is 137 and Race is 138. Neither equals PartyGender (90) or PartyRace (57), so
        ''' comparisons by value treat them as unrelated fields.
        ''' </summary>
        Sex
        Race
        LicenseeMaidenName
        LicenseeBirthPlace
        LicenseeForeignState
        ParentType
        ParentGuardian
        ''' <summary>
        ''' ParentCityAndState is 144, the highest value here. A member appended after it with no
        ''' explicit value would become 145.
        ''' </summary>
        ParentCityAndState
    End Enum

    ''' <summary>
    ''' Members run from 0 to 90 with no gaps, so each value doubles as a zero-based position;
    ''' inserting or removing a member shifts every later value. The Description holds the target
    ''' the column maps to, as a dotted path.
    ''' </summary>
    Public Enum MOMSImportFields
        ''' <summary>
        ''' The mapped target is not always the member name: ApplicationID targets
        ''' MOMSApplicationID, IssuedDate targets IssueDate and MarriagePlace targets
        ''' MarriageLocation.
        ''' </summary>
        <Description("MOMSApplicationID")>
        ApplicationID = 0

        ''' <summary>
        ''' A Description of "NotMapped" marks a column that has a slot in the sequence but no
        ''' target; keep such members rather than deleting them, or the later values move.
        ''' </summary>
        <Description("NotMapped")>
        InsertDate = 1

        <Description("NotMapped")>
        ExportDate = 2

        <Description("NotMapped")>
        MOMSIndexDate = 3

        <Description("NotMapped")>
        StatusID = 4

        <Description("NotMapped")>
        Status = 5

        <Description("NotMapped")>
        CountyApplicationCode = 6

        ''' <summary>
        ''' MasterControlNumber (7) is the first mapped column after ApplicationID. All six slots
        ''' from 1 to 6 are NotMapped.
        ''' </summary>
        <Description("MasterControlNumber")>
        MasterControlNumber = 7

        <Description("IssueDate")>
        IssuedDate = 8

        <Description("NotMapped")>
        ExpirationDate = 9

        <Description("MarriageDate")>
        MarriageDate = 10

        <Description("MarriageLocation")>
        MarriagePlace = 11

        <Description("RecordedDate")>
        DateRecorded = 12

        <Description("NotMapped")>
        AdminNotes = 13

        <Description("ContactEmailAddress")>
        ContactInfoEmail = 14

        ''' <summary>
        ''' aFirstName (15) opens the block of columns whose Description starts with Party1. That
        ''' block runs to aRecentLastName at 41, which is 27 columns.
        ''' </summary>
        <Description("Party1.FirstName")>
        aFirstName = 15

        <Description("Party1.MiddleName")>
        aMiddleName = 16

        <Description("Party1.LastName")>
        aLastName = 17

        ''' <summary>
        ''' aAddress targets Party1.Street, so the column name and the target field name differ.
        ''' </summary>
        <Description("Party1.Street")>
        aAddress = 18

        <Description("Party1.City")>
        aCity = 19

        ''' <summary>
        ''' The "Lookup." segment appears only on the state, race, end-reason and residence-state
        ''' columns; keep it where it stands, since the path text is matched as written.
        ''' </summary>
        <Description("Party1.Lookup.State")>
        aState = 20

        <Description("Party1.Zip")>
        aZip = 21

        <Description("Party1.County")>
        aCounty = 22

        ''' <summary>
        ''' aCountryID, aCountry and aPhone (23 to 25) are all NotMapped. The matching Party2
        ''' columns at 50 to 52 are NotMapped too.
        ''' </summary>
        <Description("NotMapped")>
        aCountryID = 23

        <Description("NotMapped")>
        aCountry = 24

        <Description("NotMapped")>
        aPhone = 25

        <Description("Party1.DOB")>
        aDateOfBirth = 26

        <Description("NotMapped")>
        aAge = 27

        <Description("Party1.BirthLocation")>
        aBirthPlace = 28

        ''' <summary>
        ''' For race, the ID column carries the mapping and the text column aRace (30) is NotMapped.
        ''' The same split holds for sex (31 and 32) and for the end reason (34 and 35).
        ''' </summary>
        <Description("Party1.Lookup.Race")>
        aRaceID = 29

        <Description("NotMapped")>
        aRace = 30

        ''' <summary>
        ''' aSexID targets Party1.MarriagePartyGender with no Lookup segment, unlike aRaceID, whose
        ''' target includes Lookup.
        ''' </summary>
        <Description("Party1.MarriagePartyGender")>
        aSexID = 31

        <Description("NotMapped")>
        aSex = 32

        ''' <summary>
        ''' aPreviouslyMarried targets Party1.MarriageCount, which is a count field, not a yes or no
        ''' field, as far as the path name shows.
        ''' </summary>
        <Description("Party1.MarriageCount")>
        aPreviouslyMarried = 33

        <Description("Party1.Lookup.PreviousEndReason")>
        aLastTerminatedID = 34

        <Description("NotMapped")>
        aLastTerminated = 35

        <Description("Party1.DateEnded")>
        aLastTerminatedDate = 36

        <Description("Party1.PreviousMarriageLocation")>
        aLastTerminatedPlace = 37

        <Description("Party1.CourtType")>
        aLastTerminatedCourt = 38

        <Description("Party1.PreviousFirstName")>
        aRecentFirstName = 39

        <Description("Party1.PreviousMiddleName")>
        aRecentMiddleName = 40

        <Description("Party1.PreviousLastName")>
        aRecentLastName = 41

        ''' <summary>
        ''' bFirstName (42) opens the Party2 block. Each of its columns is its Party1 counterpart
        ''' plus 27: bFirstName is 15 + 27 = 42, and bRecentLastName is 41 + 27 = 68.
        ''' </summary>
        <Description("Party2.FirstName")>
        bFirstName = 42

        <Description("Party2.MiddleName")>
        bMiddleName = 43

        <Description("Party2.LastName")>
        bLastName = 44

        <Description("Party2.Street")>
        bAddress = 45

        <Description("Party2.City")>
        bCity = 46

        <Description("Party2.Lookup.State")>
        bState = 47

        <Description("Party2.Zip")>
        bZip = 48

        <Description("Party2.County")>
        bCounty = 49

        <Description("NotMapped")>
        bCountryID = 50

        <Description("NotMapped")>
        bCountry = 51

        <Description("NotMapped")>
        bPhone = 52

        <Description("Party2.DOB")>
        bDateOfBirth = 53

        <Description("NotMapped")>
        bAge = 54

        <Description("Party2.BirthLocation")>
        bBirthPlace = 55

        <Description("Party2.Lookup.Race")>
        bRaceID = 56

        <Description("NotMapped")>
        bRace = 57

        <Description("Party2.MarriagePartyGender")>
        bSexID = 58

        <Description("NotMapped")>
        bSex = 59

        <Description("Party2.MarriageCount")>
        bPreviouslyMarried = 60

        <Description("Party2.Lookup.PreviousEndReason")>
        bLastTerminatedID = 61

        ''' <summary>
        ''' bHowTerminated (62) sits in the slot of aLastTerminated (35 + 27 = 62) under a different
        ''' name. Both are NotMapped.
        ''' </summary>
        <Description("NotMapped")>
        bHowTerminated = 62

        <Description("Party2.DateEnded")>
        bLastTerminatedDate = 63

        <Description("Party2.PreviousMarriageLocation")>
        bLastTerminatedPlace = 64

        <Description("Party2.CourtType")>
        bLastTerminatedCourt = 65

        <Description("Party2.PreviousFirstName")>
        bRecentFirstName = 66

        <Description("Party2.PreviousMiddleName")>
        bRecentMiddleName = 67

        <Description("Party2.PreviousLastName")>
        bRecentLastName = 68

        ''' <summary>
        ''' PartiesRelated (69) and PartiesRelatedRelationship (70) target paths with no party
        ''' prefix, AreApplicantsRelated and HowRelated.
        ''' </summary>
        <Description("AreApplicantsRelated")>
        PartiesRelated = 69

        <Description("HowRelated")>
        PartiesRelatedRelationship = 70

        ''' <summary>
        ''' The felony columns run 71 to 76, three per party with Party1 first. aFelonyConviction
        ''' (71) pairs with bFelonyConviction (74), so the offset here is 3, not 27.
        ''' </summary>
        <Description("Party1.HasFelonyConviction")>
        aFelonyConviction = 71

        ''' <summary>
        ''' FelonyLocationState has no Lookup segment, unlike the address state columns aState and
        ''' bState.
        ''' </summary>
        <Description("Party1.FelonyLocationState")>
        aRecentJurisdictionState = 72

        <Description("Party1.FelonyLocationCounty")>
        aRecentJurisdictionCounty = 73

        <Description("Party2.HasFelonyConviction")>
        bFelonyConviction = 74

        <Description("Party2.FelonyLocationState")>
        bRecentJurisdictionState = 75

        <Description("Party2.FelonyLocationCounty")>
        bRecentJurisdictionCounty = 76

        ''' <summary>
        ''' The alternate name columns 77 to 82 follow the same layout as the felony columns: three
        ''' for Party1, then three for Party2 at an offset of 3.
        ''' </summary>
        <Description("Party1.AlternateFirstName")>
        aAfterFirstName = 77

        <Description("Party1.AlternateMiddleName")>
        aAfterMiddleName = 78

        <Description("Party1.AlternateLastName")>
        aAfterLastName = 79

        <Description("Party2.AlternateFirstName")>
        bAfterFirstName = 80

        <Description("Party2.AlternateMiddleName")>
        bAfterMiddleName = 81

        <Description("Party2.AlternateLastName")>
        bAfterLastName = 82

        ''' <summary>
        ''' The after-marriage residence columns 83 to 86 target top-level Residence paths with no
        ''' party prefix.
        ''' </summary>
        <Description("ResidenceStreet")>
        AfterAddress = 83

        <Description("ResidenceCity")>
        AfterCity = 84

        ''' <summary>
        ''' AfterState is the only target where Lookup comes first with no party segment in front of
        ''' it.
        ''' </summary>
        <Description("Lookup.ResidenceState")>
        AfterState = 85

        <Description("ResidenceZip")>
        AfterZip = 86

        <Description("NotMapped")>
        AfterCountryID = 87

        <Description("NotMapped")>
        AfterCountry = 88

        <Description("NotMapped")>
        CountyID = 89

        ''' <summary>
        ''' ApplicationID1 (90) is NotMapped, while ApplicationID (0) is mapped. The enum ends here,
        ''' so it covers 91 columns, 0 to 90.
        ''' </summary>
        <Description("NotMapped")>
        ApplicationID1 = 90
    End Enum

    ''' <summary>
    ''' There is no member for 3, so a stored 3 has no name and Enum.IsDefined returns False for it.
    ''' None is 0 and is what an unset field holds.
    ''' </summary>
    Public Enum MarriageStates
        None = 0
        Colorado = 1
        Missouri = 2
        ''' <summary>
        ''' Washington is set to 4 explicitly, which skips 3. From here on, the values climb by one
        ''' through Michigan at 8.
        ''' </summary>
        Washington = 4
        Wyoming = 5
        Minnesota = 6
        Texas = 7
        Michigan = 8
        ''' <summary>
        ''' Maryland has no explicit value, so it is 9, one more than Michigan. Then Arizona is 10,
        ''' Virginia 11, California 12 and Wisconsin 13. Inserting an unnumbered member above
        ''' Maryland moves all five.
        ''' </summary>
        Maryland
        Arizona
        Virginia
        California
        ''' <summary>
        ''' Wisconsin is 13, the highest value. A state appended after it with no explicit value
        ''' would become 14.
        ''' </summary>
        Wisconsin
    End Enum

    ' MOMS Export purposes - fields mapped per application in Missouri
    Public Enum MissouriEndReasonExportValues
        ''' <summary>
        ''' The Description is the code written to the export, which is not always the numeric
        ''' value.
        ''' </summary>
        <Description("1")>
        NotPreviouslyMarried = 1

        ''' <summary>
        ''' Death's Description "2" matches its numeric value, as it does for 1 and 3. Only the last
        ''' member's export code differs from its number.
        ''' </summary>
        <Description("2")>
        Death = 2

        ''' <summary>
        ''' DivorceDissolutionOrAnnulment (3) ends the run 1 to 3. The values 4 through 100 have no
        ''' member, and the next one is 101.
        ''' </summary>
        <Description("3")>
        DivorceDissolutionOrAnnulment = 3

        ''' <summary>
        ''' This member's value is 101 but it exports as "&amp;". Anything written out must take the
        ''' Description, not the number.
        ''' </summary>
        <Description("&")>
        UnknownNotStatedOrUnclassifiable = 101
    End Enum

    ''' <summary>
    ''' None is 0 and is what an unset field holds; its Description is the word "None", unlike
    ''' MaritalStatus, whose 0 member is Empty.
    ''' </summary>
    Public Enum MarriageTypes
        <Description("None")>
        None = 0

        <Description("Marriage")>
        Marriage = 1

        ''' <summary>
        ''' CivilUnion's Description "Civil Union" has a space, so matching the display text against
        ''' the member name fails for this member.
        ''' </summary>
        <Description("Civil Union")>
        CivilUnion = 2

        ''' <summary>
        ''' Formal (3) and Informal (4) continue the sequence. The values run 0 to 4 with no gaps.
        ''' </summary>
        <Description("Formal")>
        Formal = 3

        <Description("Informal")>
        Informal = 4
    End Enum

    ''' <summary>
    ''' Empty is 0, so an unset status reads as Empty, not as Unknown (5); the two stay distinct.
    ''' </summary>
    Public Enum MaritalStatus
        <Description("")>
        Empty = 0

        <Description("Married")>
        Married = 1

        <Description("Widowed")>
        Widowed = 2

        <Description("Divorced")>
        Divorced = 3

        ''' <summary>
        ''' NeverMarried shows as "Never Married" with a space. It is the only member whose text
        ''' differs from its name by more than case.
        ''' </summary>
        <Description("Never Married")>
        NeverMarried = 4

        <Description("Unknown")>
        Unknown = 5
    End Enum

    ''' <summary>
    ''' The underlying type is Long, not Integer, so converting to or from this enum goes through
    ''' 64-bit values. Up is 0 and is the default.
    ''' </summary>
    Public Enum MoveDirection As Long
        Up = 0
        ''' <summary>
        ''' There are only two members. Any other Long converts to this type without error but has
        ''' no name.
        ''' </summary>
        Down = 1
    End Enum

    ''' <summary>
    ''' The Description is the text shown for each kind, and it can differ from the member name:
    ''' Report shows "Reports", and WebLink shows "User Links".
    ''' </summary>
    <Serializable()>
    Public Enum MenuItemTypes
        <Description("Actions")>
        Actions = 1

        <Description("Configuration")>
        Configuration = 2

        <Description("Reports")>
        Report = 3

        <Description("User Links")>
        WebLink = 4

        <Description("Directory Links")>
        DirectoryLink = 5

        ''' <summary>
        ''' Searching (6) is the last member. The values run 1 to 6 with no gaps, so a new member
        ''' with no explicit value would become 7.
        ''' </summary>
        <Description("Searching")>
        Searching = 6
    End Enum

    ''' <summary>
    ''' Values run from 0 to 100 without gaps. NotApplicable takes 0, so a field left at its default
    ''' reads as NotApplicable. The Description is display text, so matching by text and matching by
    ''' member name are not the same; CustomerStatementsReport, for one, shows "Customer
    ''' Statements".
    ''' </summary>
    <Serializable()>
    Public Enum MenuItems
        <Description("Not Applicable")>
        NotApplicable = 0

        <Description("Batch Scan")>
        BatchScan = 1

        ''' <summary>
        ''' The Description uses "&amp;" where the member name spells out And, as in
        ''' ManageCitiesAndSubdivisions and ManageSourceAndReturnMethods.
        ''' </summary>
        <Description("Return & Validate Documents")>
        ReturnAndValidateDocuments = 2

        <Description("Add Receipt")>
        AddReceipt = 3

        <Description("Manage Book Types")>
        ManageBookTypes = 4

        <Description("Manage Cities & Subdivisions")>
        ManageCitiesAndSubdivisions = 5

        <Description("Manage Party Lookup")>
        ManagePartyLookup = 6

        <Description("Fee & Reception Report")>
        FeeAndReceptionReport = 7

        ''' <summary>
        ''' LienSearchReport is 8 and Report_LienSearch is 108. They are separate values, so a check
        ''' against one never matches the other.
        ''' </summary>
        <Description("Lien Search Report")>
        LienSearchReport = 8

        <Description("Sales Report")>
        SalesReport = 9

        <Description("Global Options")>
        GlobalOptions = 10

        <Description("Manage Marriage Races")>
        ManageMarriageRaces = 11

        <Description("Manage Marriage End Reasons")>
        ManageMarriageEndReasons = 12

        <Description("Manage Marriage Proof Types")>
        ManageMarriageProofTypes = 13

        <Description("Manage Marriage Options")>
        ManageMarriageOptions = 14

        ''' <summary>
        ''' DirectIndexing is 15 and Manage_DirectIndexing works out to 115. They are distinct
        ''' members with distinct values.
        ''' </summary>
        <Description("Direct Indexing")>
        DirectIndexing = 15

        <Description("Government Lot Display")>
        GovernmentLotDisplay = 16

        <Description("Add Regular Title")>
        AddRegularTitle = 17

        <Description("Add Watercraft Title")>
        AddWatercraftTitle = 18

        <Description("Add Marriage License")>
        AddMarriageLicense = 19

        <Description("Add Torrens Certificate")>
        AddTorrensCertificate = 20

        <Description("Add New Birth Certificate")>
        AddNewBirthCertificate = 21

        <Description("Add New Death Certificate")>
        AddNewDeathCertificate = 22

        <Description("Search Titles")>
        SearchTitles = 23

        <Description("Search Receipts")>
        SearchReceipts = 24

        <Description("Manage Instrument Types")>
        ManageInstrumentTypes = 25

        <Description("Manage Adjustment Types")>
        ManageAdjustmentTypes = 26

        <Description("Manage Cash Drawers")>
        ManageCashDrawers = 27

        <Description("Manage Customers")>
        ManageCustomers = 28

        <Description("Manage Fee Structures")>
        ManageFeeStructures = 29

        <Description("Manage Payment Types")>
        ManagePaymentTypes = 30

        <Description("Manage Revenue Accounts")>
        ManageRevenueAccounts = 31

        <Description("Manage Source & Return Methods")>
        ManageSourceAndReturnMethods = 32

        <Description("Manage Workstations Settings")>
        ManageWorkstationsSettings = 33

        <Description("Manage Security")>
        ManageSecurity = 34

        <Description("Receipt Reports")>
        ReceiptReports = 35

        <Description("Index Report")>
        IndexReport = 36

        <Description("Birth and Death Report")>
        BirthAndDeathReport = 37

        <Description("Auto-Index Audit Report")>
        AutoIndexAuditReport = 38

        <Description("Turn Around Time Report")>
        TurnAroundTimeReport = 39

        <Description("Customer Statements")>
        CustomerStatementsReport = 40

        <Description("Account Balances")>
        AccountBalancesReport = 41

        <Description("Pay Order Report")>
        PayOrderReport = 42

        <Description("Workflow Statistics Report")>
        WorkflowStatisticsReport = 43

        <Description("Mortgage Registration Report")>
        MortgageRegistrationReport = 44

        ''' <summary>
        ''' PT55Report shows "PT-55 Report" with a hyphen the member name lacks.
        ''' CitySubdivisionListingReport likewise shows a slash.
        ''' </summary>
        <Description("PT-55 Report")>
        PT55Report = 45

        <Description("Deed Reports")>
        DeedReports = 46

        <Description("eRecording Fees Report")>
        ERecordingFeesReport = 47

        <Description("Print Statistics Report")>
        PrintStatisticsReport = 48

        <Description("Receipt Audit Log Report")>
        ReceiptAuditLogReport = 49

        <Description("Customer Listing Report")>
        CustomerListingReport = 50

        <Description("Document Report")>
        DocumentReport = 51

        <Description("Document Statistics Report")>
        DocumentStatisticsReport = 52

        <Description("Time Check Report")>
        TimeCheckReport = 53

        <Description("Marriage Applications Report")>
        MarriageApplicationsReport = 54

        <Description("Cancelled Titles Report")>
        CancelledTitlesReport = 55

        <Description("VIN Inspection Report")>
        VINInspectionReport = 56

        <Description("Birth Copies Report")>
        BirthCopiesReport = 57

        <Description("City/Subdivision Listing Report")>
        CitySubdivisionListingReport = 58

        <Description("Instrument List Report")>
        InstrumentListReport = 59

        <Description("Party Lookup List Report")>
        PartyLookupListReport = 60

        <Description("Manage Departments")>
        ManageDepartments = 61

        <Description("Manage eRecording Rejection Reasons")>
        ManageERecordingRejectionReasons = 62

        <Description("Manage eRecording Vendors")>
        ManageERecordingVendors = 63

        <Description("Manage eRecording Workflow")>
        ManageERecordingWorkflow = 64

        <Description("Manage Extended Fields")>
        ManageExtendedFields = 65

        <Description("Manage File Number Groups")>
        ManageFileNumberGroups = 66

        <Description("Manage Titles Body Types")>
        ManageTitlesBodyTypes = 67

        <Description("Manage Titles Brands")>
        ManageTitlesBrands = 68

        <Description("Manage Titles Colors")>
        ManageTitlesColors = 69

        <Description("Manage Titles Makes")>
        ManageTitlesMakes = 70

        <Description("Manage Titles Models")>
        ManageTitlesModels = 71

        <Description("Manage Titles Odometer Flags")>
        ManageTitlesOdometerFlags = 72

        <Description("Manage Titles Protected VINs")>
        ManageTitlesProtectedVINs = 73

        <Description("Manage Torrens Consideration Types")>
        ManageTorrensConsiderationTypes = 74

        <Description("Manage Torrens Certificate Types")>
        ManageTorrensCertificateTypes = 75

        <Description("Manage Torrens Options")>
        ManageTorrensOptions = 76

        <Description("Manage TRS")>
        ManageTRS = 77

        <Description("Manage Workflow")>
        ManageWorkflow = 78

        <Description("Print Document Labels")>
        PrintDocumentLabels = 79

        <Description("Process Title Cancellation File")>
        ProcessTitleCancellationFile = 80

        <Description("Locked Record Admin")>
        LockedRecordAdmin = 81

        <Description("Assign Batch to Workflow")>
        AssignBatchToWorkflow = 82

        <Description("Received Date/Time Stamp")>
        ReceivedDateTimeStamp = 83

        <Description("Label Designer")>
        LabelDesigner = 84

        <Description("Marriage License Designer")>
        MarriageLicenseDesigner = 85

        <Description("Receipt Designer")>
        ReceiptDesigner = 86

        <Description("Title Designer")>
        TitleDesigner = 87

        <Description("Title Application Designer")>
        TitleApplicationDesigner = 88

        <Description("Torrens Certificate Designer")>
        TorrensCertificateDesigner = 89

        <Description("Business Registration Renewal Designer")>
        BusinessRegistrationRenewalDesigner = 90

        <Description("Business Registration Forms Designer")>
        BusinessRegistrationFormsDesigner = 91

        <Description("Email Settings")>
        EmailSettings = 92

        <Description("User Alerts")>
        UserAlerts = 93

        <Description("Search Birth & Death Records")>
        SearchBirthAndDeathRecords = 94

        <Description("Search Torrens")>
        SearchTorrens = 95

        <Description("Search Business Registrations")>
        SearchBusinessRegistrations = 96

        <Description("Search Marriage Licenses")>
        SearchMarriageLicenses = 97

        <Description("Search Documents")>
        SearchDocuments = 98

        <Description("My Workflow Statistics Report")>
        MyWorkflowStatisticsReport = 99

        ''' <summary>
        ''' PurgeSVQDocuments (100) is the last member with both an explicit value and a
        ''' Description.
        ''' </summary>
        <Description("Purge SVQ Documents")>
        PurgeSVQDocuments = 100
        ''' <summary>
        ''' Manage_Batch has no explicit value, so it is 101. Each member after it adds one:
        ''' Report_LienSearch is 108, Manage_DirectIndexing 115 and Tasks_PurgeServiceQuery 199.
        ''' None of these members carries a Description attribute, so reading that attribute for
        ''' them finds none.
        ''' </summary>
        Manage_Batch
        Manage_Return
        Manage_ReceiveCopiesOfDoc
        Configure_Manage_TitleOptions
        Configure_Manage_CitySubs
        Configure_Manage_Grantor_Mapping
        Report_FNRReport
        Report_LienSearch
        Report_ReTransferCodesReport
        Task_Options
        Manage_Lien_Access
        Manage_Lien_Entry
        Manage_CustomerLienSearch
        Manage_Lien_EditLienSettings
        ''' <summary>
        ''' Manage_DirectIndexing is 115 here, the fifteenth member after Manage_Batch (101).
        ''' Inserting a line above it raises its value by one.
        ''' </summary>
        Manage_DirectIndexing
        Manage_Torrens_FullEnabled
        Manage_Torrens_LimitedEnabled
        Manage_Lien_Edit_AddLicense
        Manage_Torrens_AddTorrens
        Manage_BirthDeath_Production_Copies
        Manage_BirthDeath_Output_Copies
        Manage_Torrens_ClerkIndexing_AddReport
        Manage_RealEstate_ClerkIndexing_AddReport
        Report_Torrens_ClerkIndexing
        Report_RealEstate_ClerkIndexing
        Manage_RealEstate_Add
        Manage_RealEstate_Edit_Institutions
        Configure_GIS_Map_Settings
        Manage_RealEstate_Change_CodeDefinitions
        Manage_Lien_Edit_AddCustomer
        Configure_PublicAccessLookup
        Manage_BirthDeath_AddCitations
        Manage_Torrens_Edit_VerifyDocument
        Manage_Torrens_AddAmmendment
        Task_EditOrganizationSettings
        Task_ManageUsers_Collector
        Report_RealEstateReceiptReport
        Report_RealEstateIndexReport
        Report_BirthDeath
        Report_RealEstateAdminReport
        Report_TorrensAdminReport
        Report_AbstractAdminReport
        Report_LicenseAdminReport
        Report_BirthDeathAdminReport
        Manage_Torrens_AddCustomerReceipt
        Manage_RealEstate_AddCustomerReceipt
        Manage_Abstract_AddCustomerReceipt
        Manage_Accounting_PayOrderCostReport
        Report_TitleCustomerReport
        Report_MortgageRegReport
        Report_SD_ReTransfer
        Report_ND_ReTransfer
        Report_RealEstate_DocumentStatus
        Report_Documents_Statistics
        ''' <summary>
        ''' Report_TimeCheckReport is 155, while TimeCheckReport is 53. Stored values for the two
        ''' never collide.
        ''' </summary>
        Report_TimeCheckReport
        Report_License_MarriageAppReport
        Report_TitlesCancelled
        Report_TitlesMissingVIN
        Report_BirthDeath_ViewCopies
        Manage_ProcessDocuments
        Report_System_DuplicatedDocuments
        Manage_FindParcel
        Manage_SoreheadsViewQueue
        Manage_SoreheadsMaintenance
        Manage_SoreheadsAddReason
        Manage_SoreheadsAddReasonTypes
        Manage_SoreheadsLookups
        Manage_EditVerifyEntries
        Manage_Commissioner_Add_Action
        Admin_TrackingSheets
        Admin_VerifyWorkflowStatus
        FixRejection
        EQB
        EMA
        Manage_Abstract_Edit_Settings
        Report_Abstract_Ten_Year_Production
        Manage_Abstract_Edit_Fees
        ''' <summary>
        ''' Manage_PrintDocLabels is 178, and PrintDocumentLabels is 79. The two are separate
        ''' entries.
        ''' </summary>
        Manage_PrintDocLabels
        Manage_CheckinAdmin
        Manage_AssignScans
        Manage_Receipted
        Manage_EditReportDesign
        Configure_Manage_DataModels
        Configure_LicenseDesigner
        Configure_Torrens_Designer
        Configure_Business_Registration_Renewal_Designer
        Configure_Business_Forms_Data_Designer
        Manage_EmailImages
        Report_UserAlertsReport
        Manage_Birth_Add
        Config_Torrens
        Configure_Manage_BR_Names
        Manage_License_AddMarriage
        AdminMenu
        Report_MyWorkflow
        Transfer_AppraisalDistrict
        Transfer_TaxDistrict
        Transfer_AssessorData
        ''' <summary>
        ''' Tasks_PurgeServiceQuery is 199, the highest value here. Removing or reordering any
        ''' unnumbered member from Manage_Batch onward shifts every value below it.
        ''' </summary>
        Tasks_PurgeServiceQuery
    End Enum

End Namespace
