Namespace BrateNo.Common.POCO

''' <summary>
''' One eRequest (a vital-records order) in the eRequests grid.
''' </summary>
Public Class ERequestGridItem
    Public Property ERequestId As Integer
    Public Property RequestNumber As Integer
    Public Property Customer As String
    Public Property CustomerEmail As String
    Public Property SubmittedDate As Date
    Public Property StatusId As Integer
    Public Property Status As String
    Public Property PaymentConfirmationNumber As String
    Public Property DateProcessed As Date?
    Public Property DocumentCount As Integer
End Class

''' <summary>
''' An eRequest with its requested documents, as the eRequest window shows and edits it.
''' </summary>
Public Class ERequestDTO
    Public Property ERequestId As Integer
    Public Property RequestNumber As Integer
    Public Property Customer As String
    Public Property CustomerEmail As String
    Public Property SubmittedDate As Date
    Public Property StatusId As Integer
    Public Property Status As String
    Public Property ShippingDescription As String
    Public Property ShippingAmount As Decimal
    Public Property PaymentConfirmationNumber As String
    Public Property ReceiptId As Integer?
    Public Property DateProcessed As Date?
    Public Property PackageRejectionReason As String
    Public Property Documents As New List(Of ERequestDocumentDTO)
End Class

''' <summary>
''' One eRequest form (a fillable PDF for a type of request) in the forms list.
''' </summary>
Public Class ERequestFormListItem
    Public Property ERequestFormId As Integer
    Public Property Name As String
    Public Property ERequestTypeId As Integer
    Public Property ERequestType As String
    Public Property PDFPath As String
    Public Property ReceiptInstrument As String
    Public Property ReceiptDepartment As String
End Class

''' <summary>
''' A reason an eRequest's document can be rejected with.
''' </summary>
Public Class ERequestRejectionReason
    Public Property ERequestRejectionReasonId As Integer
    Public Property Reason As String
End Class

''' <summary>
''' One PDF field value option set in the option sets grid.
''' </summary>
Public Class ERequestFieldValueOptionSetListItem
    Public Property ERequestFieldValueOptionSetId As Integer
    Public Property ERequestFieldValueOptionSetKey As String
    Public Property Name As String
    Public Property OptionCount As Integer
End Class

End Namespace
