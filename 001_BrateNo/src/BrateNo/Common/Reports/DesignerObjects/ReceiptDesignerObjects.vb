' Two plain data holders with no behavior: one row per receipt item and one per payment. Amounts
' are strings, not numbers, so any formatting or arithmetic must happen before the values are set.
Namespace BrateNo.Common.Reports.DesignerObjects
    Public Class ReceiptDesignerReceiptItem
        Public Property DocumentNumber As String
        Public Property DocumentNumberPrefixed As String
        Public Property DocumentNumberAlternate As String
        Public Property InstrumentType As String
        Public Property InstrumentCode As String
        Public Property Amount As String
        Public Property PaidFromPOAAmount As String
        Public Property FirstGrantor As String
        Public Property FirstGrantee As String
        Public Property FirstAssessorNumber As String
        Public Property Book As String
        Public Property VolCert As String
        Public Property Page As String
        Public Property Pages As String
        Public Property ReceiptNumberDetail As String
        ''' <summary>
        ''' ReceiptItemID is the only non-string member and reads 0 when never assigned.
        ''' </summary>
        Public Property ReceiptItemID As Integer
    End Class

    Public Class ReceiptDesignerReceiptPayment
        Public Property PaymentType As String
        Public Property PaymentReferenceNumber As String
        ''' <summary>
        ''' PaymentAmount is text as well, so summing payments needs parsing first.
        ''' </summary>
        Public Property PaymentAmount As String
    End Class
End Namespace
