' Flat data holder for one line item on a receipt, tied to the header through ReceiptNumber.
' Amounts are Decimal to keep currency exact. Book, page and pages stay strings as stored.
Imports System.Data.SqlClient
Namespace BrateNo.Common.POCO
Public Class ReceiptItemDataItem

    Public Property AmountPaid As Decimal

    Public Property AssessorNumber As String

    Public Property Book As String

    Public Property ChargeTotal As Decimal

    Public Property Description As String

    Public Property DocumentId As Integer

    Public Property DocumentNumber As String

    Public Property Grantee As String

    Public Property Grantor As String

    Public Property Instrument As String

    Public Property InstrumentCode As String

    Public Property Page As String

    Public Property Pages As String

    Public Property ReceiptItemId As Integer

    ''' <summary>
    ''' Links this item to the ReceiptDataItem with the same number.
    ''' </summary>
    Public Property ReceiptNumber As String

    Public Property VolCert As String

End Class
End Namespace
