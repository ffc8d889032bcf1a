' One report row per document, with the same ReceiptID and ePackageID fields that
' ERecordingFeesInfo has, plus DocumentSequence and that document's tax and fee amounts.
Namespace BrateNo.Common.Reports.POCO
    Public Class ERecordingFeesReportDetails
        Public Property DocID As Integer
        Public Property DocNumber As String
        Public Property RecordDateTime As DateTime?
        Public Property InstrumentType As String
        Public Property ReceiptID As Integer
        Public Property ePackageID As Integer
        Public Property DocumentSequence As Integer
        ''' <summary>
        ''' As in ERecordingFeesInfo, these Decimal amounts read 0 when never set.
        ''' </summary>
        Public Property MortgageTax As Decimal
        Public Property DeedTax As Decimal
        Public Property TrustTax As Decimal
        Public Property RecordingFees As Decimal
    End Class
End Namespace
