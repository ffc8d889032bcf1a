' Holds one exported document's data and turns it into quoted, pipe-delimited text lines for a
' Fidlar export. Each Fidlar property builds its own output when read, from the current property
' values. A property returns one line for the document itself, or one line per entry of a child
' list (parties, related-to documents, assessors, images). Each line starts with
' Environment.NewLine, so the lines can be joined directly into a file. Document and child fields
' pass through Truncate with a fixed width.
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations.Schema
Imports BrateNo.Common.Core.Extensions
Imports AlbeTec.Enums
Imports AlbeTec.iDocSync

Namespace AlbeTec.POCO
Public Class DocumentExportResult
	Public Property DocumentNumber As String
	Public Property DocumentId As Integer
	Public Property Pages As Integer
	Public Property CreateDateTime As Date?
	Public Property Book As String
	Public Property Page As String
	Public Property VolCert As String
	Public Property InstrumentName As String
	''' <summary>
	''' The child collections are created with New, so the line-building loops iterate an empty list
	''' rather than Nothing when no children were added, and yield no lines.
	''' </summary>
	Public Property RelatedToDocuments As New List(Of RelatedToDocument)
	Public Property RelatedFromDocuments As New List(Of RelatedFromDocument)
	Public Property Images As New List(Of DocumentImage)
	Public Property IsRestricted As Boolean
	Public Property RecordDateTime As Date?
	Public Property DocumentDate As Date?
	Public Property ReturnTo As String
	Public Property ReturnAddressLine1 As String
	Public Property ReturnAddressLine2 As String
	Public Property ReturnCity As String
	Public Property ReturnState As String
	Public Property ReturnZip As String
	Public Property DateReturned As Date?
	Public Property FileNumber As String
	Public Property UCCDescription As String
	Public Property Consideration As Decimal
	Public Property Notes As String
	Public Property ValidatedDate As Date?
	Public Property ReleasedBy As String
	Public Property ExpirationDate As Date?
	Public Property MortgageAmount As Decimal
	Public Property InstrumentId As Integer
	Public Property BookTypeName As String
	Public Property DepartmentName As String
	Public Property Parties As New List(Of DocumentParty)
	Public Property Legals As New List(Of DocumentLegal)
	Public Property Assessors As New List(Of DocumentAssessor)
	Public Property Collaterals As New List(Of DocumentCollateral)
	Public Property FieldGroupID As Integer
	Public Property CustomFields As New DocumentCustomFields
	Public Property Classes As New List(Of DocumentClass)
	Public Property Fees As New List(Of DocumentFees)
	Public Property DocumentNumberPadded As String
	Public Property DALDADEXParties As New List(Of DALDADEXParty)
	Public Property InstrumentCode As String


	Public ReadOnly Property FidlarDocumentReturnToLine As String
		Get
			' City, state and zip are combined into one field shaped "City, ST Zip" and are not
			' truncated. DateReturned becomes yyyyMMdd, or an empty quoted field when it has no
			' value.
			Return $"{Environment.NewLine}""{DocumentNumber.Truncate(20)}""|""{ReturnTo.Truncate(100)}""|""{ReturnAddressLine1.Truncate(100)}""|""{ReturnAddressLine2.Truncate(100)}""|""{$"{ReturnCity}, {ReturnState} {ReturnZip}"}""|""{If(DateReturned.HasValue, DateReturned.Value.ToString("yyyyMMdd"), String.Empty)}"""
		End Get
	End Property

	Public ReadOnly Property FidlarDocumentNotesLine As String
		Get
			' Notes allows up to 4000 characters here, while the file line below cuts Notes to 50.
			Return $"{Environment.NewLine}""{DocumentNumber.Truncate(20)}""|""{Notes.Truncate(4000)}"""
		End Get
	End Property

	Public ReadOnly Property FidlarDocumentFileLine As String
		Get
			' RecordDateTime supplies two fields: the date as yyyyMMdd and the time as HHmmss.
			' Both are empty when it has no value. Consideration is written with the default
			' ToString before truncation. Book is replaced by an empty string when it is Nothing,
			' before Truncate is called.
			Return $"{Environment.NewLine}""{DocumentNumber.Truncate(20)}""|""{InstrumentCode.Truncate(50)}""|""{InstrumentName.Truncate(100)}""|""{If(RecordDateTime.HasValue, RecordDateTime.Value.ToString("yyyyMMdd"), String.Empty)}""|""{If(RecordDateTime.HasValue, RecordDateTime.Value.ToString("HHmmss"), String.Empty)}""|""{If(DocumentDate.HasValue, DocumentDate.Value.ToString("yyyyMMdd"), String.Empty)}""|""{Consideration.ToString().Truncate(20)}""|""{If(Book, String.Empty).Truncate(50)}""|""{Page.Truncate(50)}""|""{Notes.Truncate(50)}"""
		End Get
	End Property

	Public ReadOnly Property FidlarPartyFileLines As List(Of String)
		Get
			Dim fidlarLines As New List(Of String)
			For Each party In Parties
				' The party type is written twice: first its raw ToString, then cast to PartyTypes
				' and written as the enum name cut to 25. A constant empty field comes before the
				' name.
				fidlarLines.Add($"{Environment.NewLine}""{DocumentNumber.Truncate(20)}""|""{party.Type.ToString}""|""{CType(party.Type, PartyTypes).ToString.Truncate(25)}""|""{String.Empty}""|""{party.Name.Truncate(500)}""")
			Next
			Return fidlarLines
		End Get
	End Property

	Public ReadOnly Property FidlarAssociatedDocumentLines As List(Of String)
		Get
			Dim associatedDocumentLines As New List(Of String)
			For Each associatedDocument In RelatedToDocuments
				' Only RelatedToDocuments produce lines. The related document number is written as
				' is, without Truncate.
				associatedDocumentLines.Add($"{Environment.NewLine}""{DocumentNumber.Truncate(20)}""|""{associatedDocument.DocumentNumber}""")
			Next
			Return associatedDocumentLines
		End Get
	End Property

	Public ReadOnly Property FidlarParcelNumberLines As List(Of String)
		Get
			Dim parcelNumberLines As New List(Of String)
			For Each parcelNumber In Assessors
				' Each assessor entry produces one line, pairing the document number with its
				' Number cut to 50 characters.
				parcelNumberLines.Add($"{Environment.NewLine}""{DocumentNumber.Truncate(20)}""|""{parcelNumber.Number.Truncate(50)}""")
			Next
			Return parcelNumberLines
		End Get
	End Property

	Public ReadOnly Property FidlarImageFileLines As List(Of String)
		Get
			Dim imageFilelinesⅰumberLines As New List(Of String)
			For Each docImage In Images
				' PageNumber is converted to text and cut to 5 characters. FileName is allowed up
				' to 200.
				imageFilelinesⅰumberLines.Add($"{Environment.NewLine}""{DocumentNumber.Truncate(20)}""|""{docImage.PageNumber.ToString.Truncate(5)}""|""{docImage.FileName.Truncate(200)}""")
			Next
			Return imageFilelinesⅰumberLines
		End Get
	End Property

End Class

End Namespace
