' Row contract for documents found from a receipt; DocumentId is nullable, so a row may have no
' linked document id.
Namespace BrateNo
Public Interface IReceiptSearchDocuments
  Property ReceiptId As Integer
  Property DocumentNumber As String
  Property Grantor As String
  Property Grantee As String
  Property Book As String
  Property Page As String
  Property Description As String
  Property DocumentId As Integer?
  Property InstrumentType As String
  Property VolCert As String
End Interface
End Namespace
