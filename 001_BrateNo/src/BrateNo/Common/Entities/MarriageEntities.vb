' Plain data holders for marriage records (parents of a party, a party's race choices, proof types
' and witnesses), with no behavior of their own. MarriagePartyRacesEntity ties a party to a race
' by ID and can also carry both related objects.
Namespace BrateNo.Common.Entities
    Public Class MarriagePartyParentEntity
        Public Property PartyId As Integer
        Public Property FirstName As String
        Public Property MiddleName As String
        Public Property LastName As String
        Public Property FullName As String
        Public Property City As String
        ''' <summary>
        ''' State and Pob are nullable, so an unset value reads as Nothing rather than zero.
        ''' </summary>
        Public Property State As Integer?
        Public Property Pob As Integer?
        Public Property Type As Integer
        Public Property ParentId As Integer
        Public Property Location As String
        Public Property Address As String
        Public Property Zip As String
        Public Property MaidenName As String
    End Class
    Public Class MarriagePartyRacesEntity
        Public Property MarriagePartyRaceID As Integer
        Public Property PartyID As Integer
        Public Property RaceID As Integer
        Public Property AdditionalRaceText As String

        ''' <summary>
        ''' These related objects may stay Nothing when only the ID properties are filled, and
        ''' nothing here keeps them matched to PartyID and RaceID.
        ''' </summary>
        Public Property PartyEntity As PartyEntity
        Public Property RaceEntity As MarriageRaceEntity
    End Class
    Public Class MarriageProofTypeEntity
        Public Property ProofTypeId As Integer
        Public Property Proof As String
        ''' <summary>
        ''' Active is a nullable Boolean, so it has three states: True, False or Nothing.
        ''' </summary>
        Public Property Active As Boolean?
    End Class
    Public Class MarriageWitnesseEntity
        Public Property WitnessId As Integer
        Public Property LicenseId As Integer
        Public Property Name As String
        Public Property City As String
        Public Property County As String
        Public Property State As Integer?
        Public Property FirstName As String
        Public Property LastName As String
        Public Property Title As String
        Public Property Street As String
        Public Property Zip As String
        ''' <summary>
        ''' Type is nullable here, unlike the non-nullable Type on MarriagePartyParentEntity.
        ''' </summary>
        Public Property Type As Integer?
        Public Property CredentialsRecorded As String
        Public Property TelephoneNumber As String
    End Class
End Namespace
