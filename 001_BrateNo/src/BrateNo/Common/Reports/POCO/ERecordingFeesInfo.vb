' One report row per receipt, joining the package and receipt identifiers with their tax and fee
' totals.
Namespace BrateNo.Common.Reports.POCO
    Public Class ERecordingFeesInfo
        Public Property VendorName As String
        Public Property SubmitterName As String
        Public Property PackageNumber As String
        Public Property ePackageID As Integer
        Public Property ReceiptDateTime As DateTime?
        Public Property ReceiptNumber As String
        Public Property ReceiptID As Integer
        ''' <summary>
        ''' The Decimal amounts default to 0, so an unset tax reads as zero rather than missing;
        ''' only ReceiptDateTime can be empty.
        ''' </summary>
        Public Property MortgageTax As Decimal
        Public Property DeedTax As Decimal
        Public Property TrustTax As Decimal
        Public Property RecordingFees As Decimal
    End Class
End Namespace
