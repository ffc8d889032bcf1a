Namespace AlbeTec.Enums
    ''' <summary>
    ''' LicenseNumber is 1 and every later member takes the next number, up to Witness at 130;
    ''' inserting one renumbers all after it.
    ''' </summary>
    Public Enum MarriageFields
        'Application Info
        LicenseNumber = 1
        ApplicationDate
        MarriageDate                   'Determine Type of marriage
        IssuedBy
        IssuedByTitle
        IssuedByCounty
        PrintStats
        DocID
        ReceiptID
        CeremonyType
        AreApplicantsRelated            'Yes/No
        ''' <summary>
        ''' The choices listed match the MaritalStatus enum's descriptions, apart from its empty
        ''' value.
        ''' </summary>
        MaritalStatus                  'Married/Widowed/ Divorced/ Never Married/  Unknown
        HowRelated
        CeremonyCity                    'tabd
        CeremonyCounty                  'tabd
        RecordedDocID
        CeremonyState                   'tabd
        ReturnedDate
        ReturnedBy                      'Dropdown from Users List
        ReturnedByTitle
        ''' <summary>
        ''' ResidenceStreet to ResidenceZip, 21 to 24, share the tabl tag with
        ''' AddressAfterMarriageInformation.
        ''' </summary>
        ResidenceStreet                 'tabl
        ResidenceCity                   'tabl
        ResidenceState                  'tabl
        ResidenceZip                    'tabl
        HadCounseling
        IssueDate
        MarriageLocation                'tabd
        RecordedDate                    'tabh
        RecordedBy                      'Dropdown from Users List
        RecordedByTitle
        MailToStreet                    'tabc
        MailToCity                      'tabc
        MailToState                     'tabc
        MailToZip                       'tabc
        CeremonyPerformedBy
        MarriageType
        ''' <summary>
        ''' FiveDayWaiver (37) and ThreeDayWaiver (38) share the tabg tag.
        ''' </summary>
        FiveDayWaiver                   'tabg
        ThreeDayWaiver                  'tabg
        IsResident                      'Party Address information
        PartyType                       'tab     Party, off, witness
        PartyFirstName
        PartyMiddleName
        PartyLastName
        PartyMaidenName
        PartySSN
        PartyStreet                     'tab
        PartyCity                       'tab
        PartyState
        PartyZip
        PartyPlaceOfBirth
        PartyDOB
        PartyMarriageCount
        PartyDateEnded
        PartyEducation
        PartyCollege
        PartyPreviousMarriageEndReason
        PartyRace
        PartyProofType
        ''' <summary>
        ''' PartyPlaceOfBirth (50) and PartyBirthplace (59) are separate members with separate
        ''' numbers.
        ''' </summary>
        PartyBirthplace
        PartyCourtType
        PartyPreviousMarriageLocation 'tabb
        PartyCounty
        PartyProofDescription
        PartyBirthName
        PartyInCityLimits
        PartyAlternateStreet
        PartyAlternateCity
        PartyAlternateState
        PartyAlternateZip
        PartyAltInCityLimits
        PartyAlternateCounty
        PartyAlternateFirstName         'TABF
        PartyAlternateMiddleName        'TABF
        PartyAlternateLastName          'TABF
        PartyPreviousFirstName
        PartyPreviousMiddleName
        PartyPreviousLastName
        PartyHasFelonyConviction
        PartyFelonyLocation
        PartyApproximateEndDate         'tabd
        PartyBirthCity
        PartyBirthCounty
        PartyTelephoneNumber
        PartyEmailAddress
        PartyDivorcedLast30
        PartyEitherMarried
        PartyDelinquentSupport
        PartyRelatedToApplicant
        PartyProofAge
        PartyGender
        PartyClassification
        PartySuffix
        PartyPreviousPartner            'not3
        PartyIsFirstMarriage            'not1
        PartyOtherNotMarried            'not2
        PartyVoluntaryContribution      'TAB I
        PartyAge
        PartyMaritalStatus
        PartyNotPresentlyMarried        'not4
        PartyParentType                 'Father / Mother
        ''' <summary>
        ''' PartyParentFirstName through PartyParentMaidenName, 101 to 111, all carry the tabc tag.
        ''' </summary>
        PartyParentFirstName            'tabc
        PartyParentMiddleName           'tabc
        PartyParentLastName             'tabc
        PartyParentFullName             'tabc
        PartyParentCity                 'tabc
        PartyParentState                'tabc
        PartyParentPOB                  'tabc
        PartyParentLocation             'tabc
        PartyParentAddress              'tabc
        PartyParentZip                  'tabc
        PartyParentMaidenName           'tabc		Mother questionnaire data
        ''' <summary>
        ''' IssueTime is 112, after the parent fields, well apart from IssueDate at 26.
        ''' </summary>
        IssueTime
        WitnessFullName                 'TABP
        WitnessCity                     'TABP
        WitnessCounty                   'TABP
        WitnessState                    'TABP
        ''' <summary>
        ''' Officiant members are 117 to 125, all tagged taba.
        ''' </summary>
        OfficiantFirstName              'taba
        OfficiantLastName               'taba
        OfficiantTitle                  'taba
        OfficiantStreet                 'taba
        OfficiantCity                   'taba
        OfficiantState                  'taba
        OfficiantZip                    'taba
        OfficiantPhone                  'taba
        OfficiantCredentialsRecorded    'taba
        ''' <summary>
        ''' ApplicationTime (126) sits apart from ApplicationDate (2); members are not grouped by
        ''' section.
        ''' </summary>
        ApplicationTime
        LicenseNotes
        PartyBirthplaceForeignState     'tabc
        PartyHispanicOrigin
        ''' <summary>
        ''' Witness, 130, is a separate member from WitnessFullName at 113.
        ''' </summary>
        Witness                         'TABP
    End Enum
End Namespace
