' A plain data record for one document row that carries a ReceiptId; DocumentId is a nullable
' integer, so an absent id can be represented.
Namespace BrateNo
Public Class ReceiptSearchDocuments
    Property ReceiptId As Int32
    Property DocumentNumber As String
    Property Grantor As String
    Property Grantee As String
    Property Book As String
    Property Page As String
    Property Description As String
    Property DocumentId As Int32?
    Property InstrumentType As String
    Property VolCert As String
End Class
End Namespace
