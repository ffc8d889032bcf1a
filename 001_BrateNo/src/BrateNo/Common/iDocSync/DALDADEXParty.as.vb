' Carries one party row tied to a document, with its name, address, sort value, party id and type,
' and optional links to a related document by id, number, or book and page.
Namespace BrateNo.Common.iDocSync
    ''' <summary>
    ''' NDR parties(grantee/grantieor, partygroupings) not on market
    ''' </summary>
    Public Class DALDADEXParty
        ''' <summary>
        ''' Nullable, so a party may have no related document; RelatedDocumentId below works the
        ''' same way.
        ''' </summary>
        Public Property RelatedDocumentPrimaryId As Integer?
        Public Property DocumentID As Integer
        Public Property Name As String
        Public Property Address1 As String
        Public Property Address2 As String
        Public Property City As String
        Public Property State As String
        Public Property Zip As String
        Public Property Sort As Integer
        Public Property PartyId As Integer
        Public Property RelatedDocumentId As Integer?
        Public Property RelatedDocumentNumber As String
        Public Property RelatedBook As String
        Public Property RelatedPage As String
        Public Property DocumentNumber As String
        Public Property PartyName As String
        Public Property PartyType As Integer
    End Class
End Namespace
