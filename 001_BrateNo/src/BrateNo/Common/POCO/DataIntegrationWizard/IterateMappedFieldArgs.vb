' Property bag grouping the entities that one mapped-field pass can fill: a document, parties,
' their addresses, an image and several related records.
Imports BrateNo.Common.Entities
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class IterateMappedFieldArgs

    ''' <summary>
    ''' Document and DocInstrument start as new instances; every other property starts as Nothing
    ''' until a caller assigns it.
    ''' </summary>
    Public Property Document As New DocumentEntity
    Public Property Grantee As PartyEntity
    Public Property Grantor As PartyEntity
    Public Property Image As ImageEntity
    Public Property AssessorNumber As AssessorNumberEntity
    Public Property RelatedDoc As RelatedDocumentEntity
    Public Property Legal As Legal
    Public Property DocInstrument As New DocumentInstrumentEntity
    Public Property GrantorAddress As PartyAddressEntity
    Public Property GranteeAddress As PartyAddressEntity
    Public Property BirthDeathEntity As BirthAndDeathEntity
    Public Property PT55Entity As Pt55Entity

End Class
End Namespace
