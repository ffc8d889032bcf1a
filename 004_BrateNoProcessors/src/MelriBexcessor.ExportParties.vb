' Attaches related records to a list of documents being exported: parties, assessor numbers and
' classes. Each loader sends every document id to the data layer in one call. It then matches the
' rows back to their documents with a group join and replaces the caller's list with a rebuilt
' one, one entry per document. The loaders differ in which existing fields they copy across, so
' the order of calls decides what survives: the parties loader drops fields that the later loaders
' keep.
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common
Imports BrateNo.Common.Objects
Imports BrateNo.Common.Restrictions
Imports BrateNo.DataAccess
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Data
Imports BrateNo.DataAccess.Indexing
Imports BrateNo.DataAccess.Security
Imports Atalasoft.dotImage
Imports Atalasoft.Annotate.ImportExport.PdfExporter
Imports Atalasoft.dotImage.Lib
Imports Atalasoft.Annotate
Imports Atalasoft.Shared
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports NameParser
Imports System.Reflection.Emit
Imports System.Xml.Serialization
Imports BrateNo.DataAccess.HtmlToImageConverter
Imports BrateNo.Common.Data
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Renci.SshNet
Imports System.Transactions
Imports BrateNo.Common.Objects.Adapters
Imports BrateNo.Common.Helpers
Imports NTPClient
Imports System.Net.Sockets
Imports ExpEval.MatchImage
Imports Atalasoft.dotImage.Interop
Imports Atalasoft.Imaging.ImageProcessing.Transforms
Imports Atalasoft.Imaging.Codec.Pdf
Imports BrateNo.Common.Models
Imports System.Data.Entity.Infrastructure
Imports BrateNo.DataAccess.Models
Imports System.Data.Entity
Imports System.ServiceModel
Imports TylerAtalasoft
Imports BrateNo.Common.BatchProduction
Imports BrateNo.Common.CaseNumberParser
Imports MoreLinq

Partial Public Class MelriBexcessor

	''' <summary>
	''' Rebuilds each result with its matching parties. The new objects do not copy
	''' RelatedToDocuments, RelatedFromDocuments, Legals, Assessors, Collaterals or Classes, so any
	''' values already set in those are lost. This step therefore has to run before the steps that
	''' fill them.
	''' </summary>
	Private Sub _LoadPartiesForExport(ByRef baseResults As List(Of DocumentExportResult))
		Dim foundParties As List(Of DocumentParty)
		' Fetches the parties for all documents in a single query, not one query per document.
		foundParties = _idocSyncDal.Value.GetPartiesForDocuments(baseResults.Select(Function(item) item.DocumentId).ToList(), Nothing)

		' Gives one copy per matched party, each holding the whole party list, or one copy with an
		' empty list when a document has none. DistinctBy then keeps the first copy per
		' DocumentId, in input order. For example, if A has parties p1 and p2 and B has none, the
		' steps give A, A and B, and the result is A with [p1, p2] and B with []. A DocumentId
		' that appears twice in the input also collapses to its first entry.
		baseResults = baseResults.GroupJoin(
		foundParties,
		Function(result) result.DocumentId,
		Function(party) party.DocumentID,
		Function(result, d) New With {.result = result, .foundParties = d}
			).SelectMany(
		Function(d) d.foundParties.DefaultIfEmpty(),
		Function(d, party) New DocumentExportResult() With {
			.CustomFields = d.result.CustomFields, .DocumentId = d.result.DocumentId, .DocumentNumber = d.result.DocumentNumber, .DocumentNumberPadded = d.result.DocumentNumberPadded,
				.Pages = d.result.Pages, .CreateDateTime = d.result.CreateDateTime, .Book = d.result.Book, .Page = d.result.Page, .VolCert = d.result.VolCert,
				.InstrumentName = d.result.InstrumentName, .IsRestricted = d.result.IsRestricted, .RecordDateTime = d.result.RecordDateTime, .DocumentDate = d.result.DocumentDate,
				.ReturnTo = d.result.ReturnTo, .ReturnAddressLine1 = d.result.ReturnAddressLine1, .ReturnAddressLine2 = d.result.ReturnAddressLine2, .ReturnCity = d.result.ReturnCity,
				.ReturnState = d.result.ReturnState, .ReturnZip = d.result.ReturnZip, .DateReturned = d.result.DateReturned, .ValidatedDate = d.result.ValidatedDate, .Notes = d.result.Notes,
				.Consideration = d.result.Consideration, .UCCDescription = d.result.UCCDescription, .FileNumber = d.result.FileNumber, .ReleasedBy = d.result.ReleasedBy,
				.ExpirationDate = d.result.ExpirationDate, .MortgageAmount = d.result.MortgageAmount, .InstrumentId = d.result.InstrumentId, .BookTypeName = d.result.BookTypeName,
				.DepartmentName = d.result.DepartmentName, .Images = d.result.Images, .FieldGroupID = d.result.FieldGroupID, .Parties = d.foundParties.ToList()
			}).DistinctBy(Function(item) item.DocumentId).ToList()

	End Sub

	''' <summary>
	''' Rebuilds each result with its assessor numbers. This copy keeps Parties, Legals and both
	''' related-document lists, but not Collaterals or Classes.
	''' </summary>
	Private Sub _LoadAssessorNumbersForExport(ByRef baseResults As List(Of DocumentExportResult))
		Dim foundNumbers As List(Of DocumentAssessor)
		' Uses one query for the whole batch, keyed by the same document ids as the input list.
		foundNumbers = _idocSyncDal.Value.GetAssessorNumbersForDocuments(baseResults.Select(Function(item) item.DocumentId).ToList(), Nothing)
		' Uses the same join-then-collapse pattern as the parties loader. A document with no
		' assessor rows gets an empty Assessors list, not Nothing, because the group itself is
		' listed rather than the DefaultIfEmpty element.
		baseResults = baseResults.GroupJoin(
		foundNumbers,
		Function(result) result.DocumentId,
		Function(number) number.DocumentId,
		Function(result, d) New With {.result = result, .foundAssesors = d}
			).SelectMany(
		Function(d) d.foundAssesors.DefaultIfEmpty(),
		Function(d, number) New DocumentExportResult() With {
			.CustomFields = d.result.CustomFields, .DocumentId = d.result.DocumentId, .DocumentNumber = d.result.DocumentNumber, .DocumentNumberPadded = d.result.DocumentNumberPadded,
				.Pages = d.result.Pages, .CreateDateTime = d.result.CreateDateTime, .Book = d.result.Book, .Page = d.result.Page, .VolCert = d.result.VolCert,
				.InstrumentName = d.result.InstrumentName, .IsRestricted = d.result.IsRestricted, .RecordDateTime = d.result.RecordDateTime, .DocumentDate = d.result.DocumentDate,
				.ReturnTo = d.result.ReturnTo, .ReturnAddressLine1 = d.result.ReturnAddressLine1, .ReturnAddressLine2 = d.result.ReturnAddressLine2, .ReturnCity = d.result.ReturnCity,
				.ReturnState = d.result.ReturnState, .ReturnZip = d.result.ReturnZip, .DateReturned = d.result.DateReturned, .ValidatedDate = d.result.ValidatedDate, .Notes = d.result.Notes,
				.Consideration = d.result.Consideration, .UCCDescription = d.result.UCCDescription, .FileNumber = d.result.FileNumber, .ReleasedBy = d.result.ReleasedBy,
				.ExpirationDate = d.result.ExpirationDate, .MortgageAmount = d.result.MortgageAmount, .InstrumentId = d.result.InstrumentId, .BookTypeName = d.result.BookTypeName, .DepartmentName = d.result.DepartmentName,
				.FieldGroupID = d.result.FieldGroupID, .Images = d.result.Images, .RelatedToDocuments = d.result.RelatedToDocuments, .RelatedFromDocuments = d.result.RelatedFromDocuments, .Parties = d.result.Parties, .Legals = d.result.Legals,
				.Assessors = d.foundAssesors.ToList()
			}).DistinctBy(Function(item) item.DocumentId).ToList()
	End Sub

	''' <summary>
	''' Rebuilds each result with its classes, converting the data-layer class rows into
	''' POCO.DocumentClass objects. This copy carries over Assessors, Collaterals, Parties, Legals
	''' and the related-document lists, so it keeps what the earlier loaders set.
	''' </summary>
	Private Sub _LoadClassesForExport(ByRef baseResults As List(Of DocumentExportResult))
		Dim foundClasses As List(Of BrateNo.Common.iDocSync.DocumentClass)
		' The data layer returns the iDocSync form of DocumentClass. The full name is needed
		' because POCO also defines a DocumentClass, used below.
		foundClasses = _idocSyncDal.Value.GetClassesForDocuments(baseResults.Select(Function(item) item.DocumentId).ToList(), Nothing)

		' For each document, only ClassId, ClassName and DocumentId are mapped into the POCO
		' class, so any other data on the source rows is not carried. Documents without classes
		' end up with an empty Classes list, and DistinctBy keeps one entry per DocumentId, as in
		' the other loaders.
		baseResults = baseResults.GroupJoin(
		foundClasses,
		Function(result) result.DocumentId,
		Function(docClass) docClass.DocumentId,
		Function(result, d) New With {.result = result, .foundClasses = d}
			).SelectMany(
		Function(d) d.foundClasses.DefaultIfEmpty(),
		Function(d, docClass) New DocumentExportResult() With {.DocumentId = d.result.DocumentId, .DocumentNumber = d.result.DocumentNumber, .DocumentNumberPadded = d.result.DocumentNumberPadded,
				.Pages = d.result.Pages, .CreateDateTime = d.result.CreateDateTime, .Book = d.result.Book, .Page = d.result.Page, .VolCert = d.result.VolCert,
				.InstrumentName = d.result.InstrumentName, .IsRestricted = d.result.IsRestricted, .RecordDateTime = d.result.RecordDateTime, .DocumentDate = d.result.DocumentDate,
				.ReturnTo = d.result.ReturnTo, .ReturnAddressLine1 = d.result.ReturnAddressLine1, .ReturnAddressLine2 = d.result.ReturnAddressLine2, .ReturnCity = d.result.ReturnCity,
				.ReturnState = d.result.ReturnState, .ReturnZip = d.result.ReturnZip, .DateReturned = d.result.DateReturned, .ValidatedDate = d.result.ValidatedDate, .Notes = d.result.Notes,
				.Consideration = d.result.Consideration, .UCCDescription = d.result.UCCDescription, .FileNumber = d.result.FileNumber, .ReleasedBy = d.result.ReleasedBy,
				.ExpirationDate = d.result.ExpirationDate, .MortgageAmount = d.result.MortgageAmount, .InstrumentId = d.result.InstrumentId, .BookTypeName = d.result.BookTypeName, .DepartmentName = d.result.DepartmentName,
				.FieldGroupID = d.result.FieldGroupID, .Images = d.result.Images, .RelatedToDocuments = d.result.RelatedToDocuments, .RelatedFromDocuments = d.result.RelatedFromDocuments, .Parties = d.result.Parties, .Legals = d.result.Legals,
				.Assessors = d.result.Assessors, .Collaterals = d.result.Collaterals, .CustomFields = d.result.CustomFields, .Classes = d.foundClasses.Select(Function(c) New POCO.DocumentClass With {.ClassID = c.ClassId, .ClassName = c.ClassName, .DocumentId = c.DocumentId}).ToList()
			}).DistinctBy(Function(item) item.DocumentId).ToList()
	End Sub

End Class
