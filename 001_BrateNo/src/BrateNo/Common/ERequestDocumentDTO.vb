' Holds one ERequest document's data as plain properties with no behavior: document and form
' identifiers, status, requester identity and contact details, receipting and return settings,
' page and copy counts, and certification flags, so the whole record can be filled and read in one
' piece.
Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common
Namespace POCO
Public Class ERequestDocumentDTO
    Property ERequestItemId As Integer
    Property DocumentData As String
    Property ERequestFormName As String
    Property FormPDFPath As String
    Property Status As String
    Property StatusId As Integer
    Property DocumentSourceId As Integer
    Property NameOnFile As String
    ''' <summary>
    ''' DocumentId and ERequestFormId are nullable, so Nothing means no value is held, unlike the
    ''' plain Integer ids, which default to zero.
    ''' </summary>
    Property DocumentId As Integer?
    Property DocumentNumber As String
    Property ERequestFormId As Integer?
    Property ERequestTypeId As Integer

    Property IdMeVerifiedName As String
    Property RequestedByName As String
    Property RequestedByStreetAddress1 As String
    Property RequestedByCity As String
    Property RequestedByState As String
    Property RequestedByZip As String


    Property Notes As String
    Property ReturnTo As String

    Property DateProcessed As Date?
    Property RequestedByStreetAddress2 As String
    Property NumberOfCopies As Integer
    Property RequestedByPhone As String
    Property RequestedByEmail As String
    Property ReceiptingInstrumentId As Integer
    Property SourceId As Integer
    Property ReceiptingInstrumentName As String
    Property ReceiptingDepartmentId As Integer
    Property PageCount As Integer
    Property DocumentSequence As Integer
    Property ReturnMethodId As Integer
    Property VitalsOrderRequestId As String
    ''' <summary>
    ''' Starts as an empty list on construction, so rejection reasons can be added without a null
    ''' check unless the property is reassigned.
    ''' </summary>
    Property RejectionReasons As New List(Of Bindings.ERequests.RejectionBinding)
    Property ECertifyProcessed As Boolean
    Property ECertify As Boolean
    Property PaperCertifiedCopy As Boolean
End Class
End Namespace
End Namespace
