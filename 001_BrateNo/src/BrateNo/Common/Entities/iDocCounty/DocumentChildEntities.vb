Namespace BrateNo.Common.Entities.iDocCounty
''' <summary>
''' A parcel (assessor) number of a published document (AssessorNumbers).
''' </summary>
<Serializable()> _
Public Class AssessorNumberEntity
    Public Property AssessorId As Integer
    Public Property DocumentId As Integer?
    Public Property AssessorNumber As String
End Class

''' <summary>
''' A party (grantor or grantee) of a published document (Parties).
''' </summary>
<Serializable()> _
Public Class PartyEntity
    Public Property PartyId As Integer
    Public Property DocumentId As Integer?
    Public Property PartyType As Integer?
    Public Property PartyName As String
End Class

''' <summary>
''' A document that a published document refers to or releases (RelatedDocs).
''' </summary>
<Serializable()> _
Public Class RelatedDocumentEntity
    Public Property RelatedId As Integer
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    Public Property Book As String
    Public Property Page As String
    Public Property PartialRelease As Boolean
    Public Property FullRelease As Boolean
    Public Property VolCert As String
End Class
End Namespace
