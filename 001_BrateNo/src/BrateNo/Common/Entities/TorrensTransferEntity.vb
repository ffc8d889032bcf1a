' Data-only record of one transfer; both ends are nullable IDs, and the source's certificate, book
' and page are kept as strings.
Namespace BrateNo.Common.Entities
Public Class TorrensTransferEntity
    Public Property TransferId As Integer
	Public Property TransferFromId As Integer?
	Public Property TransferToId As Integer?
	Public Property TransferredFromCertificateNumber As String
	Public Property TransferDate As Date?
	Public Property TransferredFromBook As String
	Public Property TransferredFromPage As String

End Class
End Namespace
