' Carries label field values as auto-implemented read-write properties with no logic, validation
' or conversion; every field is a String except the nullable date, page count, amounts and book
' type id.
Namespace BrateNo.Common.POCO
Public Class LabelFieldsDTO
    Property DocNumber As String
    ''' <summary>
    ''' Nullable, so an unset date stays Nothing rather than defaulting to the minimum Date value.
    ''' </summary>
    Property RecordDateTime As Date?
    Property Pages As Integer?
    Property FileNumber As String
    Property ReturnTo As String
    Property ReturnAdd1 As String
    Property ReturnAdd2 As String
    Property ReturnCity As String
    Property ReturnState As String
    Property ReturnZip As String
    ''' <summary>
    ''' Nullable, so an absent amount stays Nothing and can be told apart from an explicit 0.
    ''' </summary>
    Property Consideration As Decimal?
    Property MortgageAmount As Decimal?
    Property InstName As String
    Property InstCode As String
    Property ReceiptNumber As String
    Property CustomerName As String
    Property CustomerAdd1 As String
    Property CustomerAdd2 As String
    Property CustomerCity As String
    Property CustomerState As String
    Property CustomerZip As String
    Property ReceiptReturnName As String
    Property ReceiptReturnAdd1 As String
    Property ReceiptReturnAdd2 As String
    Property ReceiptReturnCity As String
    Property ReceiptReturnState As String
    Property ReceiptReturnZip As String
    ''' <summary>
    ''' Book and Page are strings, unlike the numeric Pages count, so they are kept exactly as
    ''' given.
    ''' </summary>
    Property Book As String
    Property Page As String
    Property VolCert As String
    Property BookType As String
    ''' <summary>
    ''' Held alongside the string BookType; nothing here keeps the two consistent.
    ''' </summary>
    Property BookTypeId As Integer?
    Property DeptName As String
    Property DeptCode As String
    Property Year As String
    Property Make As String
    Property VIN As String
    Property Notes As String
    Property MyDecCityStampNumber As String
    Property MyDecCountyCode As String
    Property MyDecCountyStampNumber As String
    Property MyDecDeclarationId As String
    Property PaperDecStampNumber As String
    Property PaperDecStateTax As String
    Property PaperDecCountyTax As String
End Class

End Namespace
