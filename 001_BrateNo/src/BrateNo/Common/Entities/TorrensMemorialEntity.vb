' Data-only memorial row tied to a certificate and a document; dates, amount and sort order may be
' Nothing.
Namespace BrateNo.Common.Entities
Public Class TorrensMemorialEntity
    Public Property MemorialId As Integer
	Public Property CertificateId As Integer
	Public Property DocumentId As Integer
	Public Property DocumentNumber As String
	Public Property InstrumentType As String
	Public Property RecordDateTime As Date?
	Public Property DocumentDate As Date?
	''' <summary>
	''' Decimal?, so an absent consideration stays Nothing rather than zero.
	''' </summary>
	Public Property Consideration As Decimal?
	Public Property RunningFavor As String
	Public Property Signature As String
	Public Property SortOrder As Integer?
	Public Property Notes As String

End Class
End Namespace
