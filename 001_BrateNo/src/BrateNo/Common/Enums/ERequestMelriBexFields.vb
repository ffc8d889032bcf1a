' Lists request form fields, each with a display label in its Description attribute, which
' System.ComponentModel can read. Values are set explicitly and grouped by tens: the parties'
' names at 1–4, their addresses at 10 and 20, the ceremony date at 30, relations at 40–50, copies
' at 60, requester details at 70–76, a person's details at 80–87 and death details at 90–95.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
Public Enum ERequestMelriBexFields
    <Description("Marriage Party 1 First Name")> MarriageParty1FirstName = 1
    <Description("Marriage Party 1 Last Name")> MarriageParty1LastName = 2
    <Description("Marriage Party 2 First Name")> MarriageParty2FirstName = 3
    <Description("Marriage Party 2 Last Name")> MarriageParty2LastName = 4
    <Description("Marriage Party 1 Address Line 1")> MarriageParty1AddressLine1 = 10
    <Description("Marriage Party 2 Address Line 1")> MarriageParty2AddressLine1 = 20
    ''' <summary>
    ''' The label and the member name differ here (Marriage Date against CeremonyDate), so a lookup
    ''' by label and a lookup by name give different text.
    ''' </summary>
    <Description("Marriage Date")> CeremonyDate = 30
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
    ''' <summary>
    ''' RelationSelection sits at 50, just past the single-choice relation values 40 to 49.
    ''' </summary>
    <Description("Relation Selection")> RelationSelection = 50
    <Description("Number Of Copies")> NumberOfCopies = 60
    <Description("Requested By - Name")> RequestedByName = 70
    <Description("Requested By - Street1")> RequestedByStreet1 = 71
    <Description("Requested By - Street2")> RequestedByStreet2 = 72
    <Description("Requested By - City")> RequestedByCity = 73
    <Description("Requested By - State")> RequestedByState = 74
    <Description("Requested By - Zip")> RequestedByZip = 75
    <Description("Requested By - Phone")> RequestedByPhone = 76


    '--2020.SP2
    <Description("First Name")> FirstName = 80
    <Description("Middle Name")> MiddleName = 82
    <Description("Last Name")> LastName = 83
    <Description("Date of Birth")> DateOfBirth = 84
    <Description("Parent 1 Full Name")> Parent1FullName = 85
    <Description("Parent 2 Full Name")> Parent2FullName = 86
    <Description("Gender")> Gender = 87
    <Description("Death Date")> DeathDate = 90
    <Description("Place of Death")> PlaceOfDeath = 91
    <Description("Cemetery")> Cemetery = 92
    <Description("Cemetery Plot")> Plot = 93
    <Description("Informant of Death")> Informant = 94
    <Description("Surviving Spouse Name")> SurvivingSpouseName = 95

End Enum
End Namespace
