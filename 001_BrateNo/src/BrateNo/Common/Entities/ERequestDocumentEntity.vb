' Holds one document within a request: its status, source, optional form and stored document,
' return method, requester details, copy count, processing date and certification flags. Each
' related record appears twice, as an integer key and as an object property; nothing here keeps
' the pair in step, so code that sets one should also set the other.
Namespace BrateNo.Common.Entities
Public Class ERequestDocumentEntity
    Public Property ERequestDocumentId As Integer
    Public Property ERequestId As Integer
    Public Property ERequestEntity As ERequestEntity
    Public Property DocumentData As String
    ''' <summary>
    ''' Declared Integer? unlike ERequestId, so this link may be Nothing, as may DocumentId,
    ''' SourceId and ReturnMethodId.
    ''' </summary>
    Public Property ERequestFormId As Integer?
    Public Property ERequestFormEntity As ERequestFormEntity
    Public Property ERequestDocumentStatusId As Integer
    Public Property ERequestDocumentStatusEntity As ERequestDocumentStatusEntity
    Public Property DocumentId As Integer?
    Public Property DocumentEntity As DocumentEntity
    Public Property DocumentSourceId As Integer
    Public Property DocumentSourceEntity As ERequestDocumentSourceEntity
    Public Property IdMeVerifiedName As String
    ''' <summary>
    ''' Requester fields start as empty strings rather than Nothing, so they can be read without a
    ''' null check unless code assigns Nothing.
    ''' </summary>
    Public Property RequestedByName As String = String.Empty
    Public Property RequestedByStreetAddress1 As String = String.Empty
    Public Property RequestedByStreetAddress2 As String = String.Empty
    Public Property RequestedByCity As String = String.Empty
    Public Property RequestedByState As String = String.Empty
    Public Property RequestedByZip As String = String.Empty
    Public Property RequestedByPhone As String = String.Empty
    Public Property RequestedByEmail As String = String.Empty
    Public Property NumberOfCopies As Integer
    Public Property Notes As String
    Public Property ReturnTo As String
    Public Property DateProcessed As Date?
    Public Property SourceId As Integer?
    Public Property ReturnMethodId As Integer?

    Public Property SourceEntity As SourceEntity
    Public Property ReturnMethodEntity As ReturnMethodEntity
    Public Property VitalsOrderRequestId As String
    ''' <summary>
    ''' Not initialized, so it stays Nothing until a list is assigned.
    ''' </summary>
    Public Property RejectionReasons As List(Of ERequestDocumentRejectionReasonsEntity)
    Public Property ECertify As Boolean = False
    Public Property ECertifyProcessed As Boolean = False
    Public Property PaperCertifiedCopy As Boolean
    Public Property ReturnDocumentPageCount As Integer = 0
End Class
End Namespace
