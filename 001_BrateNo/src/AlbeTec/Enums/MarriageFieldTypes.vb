' Groups marriage fields by section, numbered 1 to 14 in declaration order. Trailing comments note
' tab codes for some sections, and adding a member anywhere but the end shifts every later number.
Namespace AlbeTec.Enums
    Public Enum MarriageFieldTypes
        ApplicationInformation = 1
        PartyIndividualInformation
        PartyAddressInformation
        PartyPreviousAddressInformation
        PartyStatisticalInformation
        PartyAdditionalInformation
        PartyPreviousMarriageInformation 'minor
        PartyParentInformation          'tabc
        MailExecutedLicenseToInformation
        CeremonyAndOtherInformation
        AddressAfterMarriageInformation 'tabl
        OfficiantInformation
        RecordingAndFilingInformation   'tabh
        WitnessInformation              'TABP
    End Enum
End Namespace
