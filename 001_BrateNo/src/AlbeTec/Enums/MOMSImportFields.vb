' Lists import fields in declaration order, numbered implicitly from 0, so inserting a member
' shifts every later value. Each Description holds a dotted target path such as Party1.FirstName,
' or the text NotMapped where the field has no target. Member names carry the prefix a for the
' first party and b for the second, and these line up with the Party1 and Party2 paths. Target
' names often differ from member names, so the Description, not the name, gives the target.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum MOMSImportFields
        ''' <summary>
        ''' ApplicationID maps to MOMSApplicationID, whereas ApplicationID1 at the end is NotMapped.
        ''' </summary>
        <Description("MOMSApplicationID")> ApplicationID
        <Description("NotMapped")> InsertDate
        <Description("NotMapped")> ExportDate
        <Description("NotMapped")> MOMSIndexDate
        <Description("NotMapped")> StatusID
        <Description("NotMapped")> Status
        <Description("NotMapped")> CountyApplicationCode
        <Description("MasterControlNumber")> MasterControlNumber
        ''' <summary>
        ''' The target names differ here: IssuedDate goes to IssueDate, MarriagePlace to
        ''' MarriageLocation and DateRecorded to RecordedDate.
        ''' </summary>
        <Description("IssueDate")> IssuedDate
        <Description("NotMapped")> ExpirationDate
        <Description("MarriageDate")> MarriageDate
        <Description("MarriageLocation")> MarriagePlace
        <Description("RecordedDate")> DateRecorded
        <Description("NotMapped")> AdminNotes
        <Description("ContactEmailAddress")> ContactInfoEmail
        <Description("Party1.FirstName")> aFirstName
        <Description("Party1.MiddleName")> aMiddleName
        <Description("Party1.LastName")> aLastName
        <Description("Party1.Street")> aAddress
        <Description("Party1.City")> aCity
        ''' <summary>
        ''' Lookup appears as a middle segment here and on the race and previous-end-reason fields
        ''' of both parties.
        ''' </summary>
        <Description("Party1.Lookup.State")> aState
        <Description("Party1.Zip")> aZip
        <Description("Party1.County")> aCounty
        <Description("NotMapped")> aCountryID
        <Description("NotMapped")> aCountry
        <Description("NotMapped")> aPhone
        <Description("Party1.DOB")> aDateOfBirth
        <Description("NotMapped")> aAge
        <Description("Party1.BirthLocation")> aBirthPlace
        <Description("Party1.Lookup.Race")> aRaceID
        <Description("NotMapped")> aRace
        ''' <summary>
        ''' The sex ID maps to MarriagePartyGender and PreviouslyMarried maps to MarriageCount; the
        ''' text forms aSex and aRace stay NotMapped.
        ''' </summary>
        <Description("Party1.MarriagePartyGender")> aSexID
        <Description("NotMapped")> aSex
        <Description("Party1.MarriageCount")> aPreviouslyMarried
        <Description("Party1.Lookup.PreviousEndReason")> aLastTerminatedID
        <Description("NotMapped")> aLastTerminated
        <Description("Party1.DateEnded")> aLastTerminatedDate
        <Description("Party1.PreviousMarriageLocation")> aLastTerminatedPlace
        <Description("Party1.CourtType")> aLastTerminatedCourt
        <Description("Party1.PreviousFirstName")> aRecentFirstName
        <Description("Party1.PreviousMiddleName")> aRecentMiddleName
        <Description("Party1.PreviousLastName")> aRecentLastName
        ''' <summary>
        ''' The b members mirror the a block in order, mapping to Party2 paths.
        ''' </summary>
        <Description("Party2.FirstName")> bFirstName
        <Description("Party2.MiddleName")> bMiddleName
        <Description("Party2.LastName")> bLastName
        <Description("Party2.Street")> bAddress
        <Description("Party2.City")> bCity
        <Description("Party2.Lookup.State")> bState
        <Description("Party2.Zip")> bZip
        <Description("Party2.County")> bCounty
        <Description("NotMapped")> bCountryID
        <Description("NotMapped")> bCountry
        <Description("NotMapped")> bPhone
        <Description("Party2.DOB")> bDateOfBirth
        <Description("NotMapped")> bAge
        <Description("Party2.BirthLocation")> bBirthPlace
        <Description("Party2.Lookup.Race")> bRaceID
        <Description("NotMapped")> bRace
        <Description("Party2.MarriagePartyGender")> bSexID
        <Description("NotMapped")> bSex
        <Description("Party2.MarriageCount")> bPreviouslyMarried
        <Description("Party2.Lookup.PreviousEndReason")> bLastTerminatedID
        ''' <summary>
        ''' Where the a block has aLastTerminated, the b block names this member bHowTerminated;
        ''' both are NotMapped.
        ''' </summary>
        <Description("NotMapped")> bHowTerminated
        <Description("Party2.DateEnded")> bLastTerminatedDate
        <Description("Party2.PreviousMarriageLocation")> bLastTerminatedPlace
        <Description("Party2.CourtType")> bLastTerminatedCourt
        <Description("Party2.PreviousFirstName")> bRecentFirstName
        <Description("Party2.PreviousMiddleName")> bRecentMiddleName
        <Description("Party2.PreviousLastName")> bRecentLastName
        ''' <summary>
        ''' Relationship fields map to top-level paths with no party prefix.
        ''' </summary>
        <Description("AreApplicantsRelated")> PartiesRelated
        <Description("HowRelated")> PartiesRelatedRelationship
        ''' <summary>
        ''' Felony fields map RecentJurisdiction names to FelonyLocationState and
        ''' FelonyLocationCounty paths.
        ''' </summary>
        <Description("Party1.HasFelonyConviction")> aFelonyConviction
        <Description("Party1.FelonyLocationState")> aRecentJurisdictionState
        <Description("Party1.FelonyLocationCounty")> aRecentJurisdictionCounty
        <Description("Party2.HasFelonyConviction")> bFelonyConviction
        <Description("Party2.FelonyLocationState")> bRecentJurisdictionState
        <Description("Party2.FelonyLocationCounty")> bRecentJurisdictionCounty
        ''' <summary>
        ''' After-name fields map to each party's Alternate name paths.
        ''' </summary>
        <Description("Party1.AlternateFirstName")> aAfterFirstName
        <Description("Party1.AlternateMiddleName")> aAfterMiddleName
        <Description("Party1.AlternateLastName")> aAfterLastName
        <Description("Party2.AlternateFirstName")> bAfterFirstName
        <Description("Party2.AlternateMiddleName")> bAfterMiddleName
        <Description("Party2.AlternateLastName")> bAfterLastName
        ''' <summary>
        ''' The address after marriage maps to shared Residence paths, with the state going through
        ''' Lookup.ResidenceState.
        ''' </summary>
        <Description("ResidenceStreet")> AfterAddress
        <Description("ResidenceCity")> AfterCity
        <Description("Lookup.ResidenceState")> AfterState
        <Description("ResidenceZip")> AfterZip
        <Description("NotMapped")> AfterCountryID
        <Description("NotMapped")> AfterCountry
        <Description("NotMapped")> CountyID
        <Description("NotMapped")> ApplicationID1

    End Enum

End Namespace
