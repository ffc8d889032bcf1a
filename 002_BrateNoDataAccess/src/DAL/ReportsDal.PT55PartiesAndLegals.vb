Imports System.Data.Entity.SqlServer
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Formatting
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.Common.Requests
Imports DocuSecurityLibrary
Imports MoreLinq

Namespace DAL
	Partial Public Class ReportsDal
#Region "== PT55"
		''' <summary>
		''' This is shown as the second grantor or grantee when that side has more than two parties.
		''' </summary>
		Private Const more_pt55_parties_message As String = "[More...see attachment]"

		''' <summary>
		''' Adds legal descriptions and then parties to PT55 report rows, and each step builds a
		''' fresh list of PT55IntermediaryResult keyed by DocumentId. The legals step fetches legals
		''' for all input documents, orders them by SortOrder and attaches each document's group.
		''' The parties step then fetches parties, carries the loaded Legals forward and fills the
		''' grantor and grantee slots. PrimaryGrantor and PrimaryGrantee are the parties with Sort 1
		''' on that side. The other slot holds the Sort 2 party when that side has exactly two
		''' parties, the placeholder message when it has three or more (three grantors put the
		''' message in OtherGrantor), and Nothing when it has zero or one. SingleOrDefault throws if
		''' two parties on one side share Sort 1, or share Sort 2 when that side has exactly two.
		''' </summary>
		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexQuery)>
		Private Function _LoadPT55Parties(ByVal tempResults As List(Of PT55IntermediaryResult)) As List(Of PT55IntermediaryResult)
			' Documents without parties keep one row through DefaultIfEmpty. DistinctBy then keeps
			' the first row per DocumentId, so each document appears once. Legals are copied from
			' the input but Parties are not copied by _LoadPT55Legals, so load legals before
			' parties.
			Dim rv = (From tempResult In tempResults
					  Group Join party
					   In _GetPartiesForDocuments(tempResults.Select(Function(item) item.DocumentId).ToList())
					   On tempResult.DocumentId Equals party.DocumentID
					   Into foundParties = Group
					  From partyEntity In foundParties.DefaultIfEmpty()
					  Select New PT55IntermediaryResult With {
						  .DocumentId = tempResult.DocumentId,
						  .DocumentNumber = tempResult.DocumentNumber,
						  .RecordDateTime = tempResult.RecordDateTime,
						  .Book = tempResult.Book,
						  .Page = tempResult.Page,
						  .SequenceNumber = tempResult.SequenceNumber,
						  .ParcelNumber = tempResult.ParcelNumber,
						  .RNNumber = tempResult.RNNumber,
						  .ExemptionNumber = tempResult.ExemptionNumber,
						  .Memo = tempResult.Memo,
						  .Notes = tempResult.Notes,
						  .InstrumentName = tempResult.InstrumentName,
						  .Consideration = tempResult.Consideration,
						  .DocumentDate = tempResult.DocumentDate,
						  .TransferFee = tempResult.TransferFee,
						  .Legals = tempResult.Legals,
						  .Parties = foundParties,
						  .PrimaryGrantor = foundParties.SingleOrDefault(Function(party) party.Type = Common.Enums.PartyTypes.Grantor AndAlso party.Sort = 1),
						  .PrimaryGrantee = foundParties.SingleOrDefault(Function(party) party.Type = Common.Enums.PartyTypes.Grantee AndAlso party.Sort = 1),
						  .OtherGrantor = If(foundParties.Count(Function(item) item.Type = Common.Enums.PartyTypes.Grantor) <> 2, If(foundParties.Count(Function(item) item.Type = Common.Enums.PartyTypes.Grantor) <= 2, Nothing, New PT55Party With {
							  .PartyName = more_pt55_parties_message
						  }), foundParties.SingleOrDefault(Function(party) party.Type = Common.Enums.PartyTypes.Grantor AndAlso party.Sort = 2)),
						  .OtherGrantee = If(foundParties.Count(Function(item) item.Type = Common.Enums.PartyTypes.Grantee) <> 2, If(foundParties.Count(Function(item) item.Type = Common.Enums.PartyTypes.Grantee) <= 2, Nothing, New PT55Party With {
							  .PartyName = more_pt55_parties_message
						  }), foundParties.SingleOrDefault(Function(party) party.Type = Common.Enums.PartyTypes.Grantee AndAlso party.Sort = 2))
					  }).DistinctBy(Function(item) item.DocumentId)

			' ToList runs the deferred join and DistinctBy here. The result holds new row objects,
			' one per distinct input DocumentId, and tempResults itself is not changed.
			Return rv.ToList()
		End Function

		''' <summary>
		''' Legals are ordered by SortOrder before the join, and Group Join keeps that order inside
		''' each group, so each row's Legals list is in SortOrder order. SortOrder.Value throws on a
		''' legal whose SortOrder is Nothing. A document with no legals still gets one row, with an
		''' empty Legals group.
		''' </summary>
		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexQuery)>
		Private Function _LoadPT55Legals(ByVal tempResults As List(Of PT55IntermediaryResult)) As List(Of PT55IntermediaryResult)
			' Rows are rebuilt without Parties, so this must run before _LoadPT55Parties.
			Dim rv = (From tempResult In tempResults
					  Group Join legal
					   In _GetLegalsForDocuments(tempResults.Select(Function(item) item.DocumentId).OrderBy(Function(value) value).ToList()).OrderBy(Function(item) item.SortOrder.Value)
					   On tempResult.DocumentId Equals legal.DocumentId
					   Into foundLegals = Group
					  From legalEntity In foundLegals.DefaultIfEmpty()
					  Select New PT55IntermediaryResult With {
						  .DocumentId = tempResult.DocumentId,
						  .DocumentNumber = tempResult.DocumentNumber,
						  .RecordDateTime = tempResult.RecordDateTime,
						  .Book = tempResult.Book,
						  .Page = tempResult.Page,
						  .SequenceNumber = tempResult.SequenceNumber,
						  .ParcelNumber = tempResult.ParcelNumber,
						  .RNNumber = tempResult.RNNumber,
						  .ExemptionNumber = tempResult.ExemptionNumber,
						  .Memo = tempResult.Memo,
						  .Notes = tempResult.Notes,
						  .InstrumentName = tempResult.InstrumentName,
						  .Consideration = tempResult.Consideration,
						  .DocumentDate = tempResult.DocumentDate,
						  .TransferFee = tempResult.TransferFee,
						  .Legals = foundLegals
					  }).DistinctBy(Function(item) item.DocumentId)

			' Duplicate DocumentIds in the input collapse to their first row, so the output can be
			' shorter than tempResults but never longer.
			Return rv.ToList()
		End Function
#End Region

	End Class
End Namespace
