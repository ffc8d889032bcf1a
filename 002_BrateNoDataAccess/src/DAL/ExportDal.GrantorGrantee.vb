Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
	''' <summary>
	''' The documents of the grantor/grantee CSV export: number, record date and primary instrument of
	''' each requested document, one row a document; ExportProcessor adds the parties.
	''' </summary>
	Partial Public Class ExportDal

		Public Function GetDataForGrantorGranteeCSVExport(documentIds As List(Of Integer)) As List(Of GrantorGranteeExport)
			Using context = If(String.IsNullOrWhiteSpace(_connectionString), New BrateNoDataContext(), New BrateNoDataContext(_connectionString))
				Dim rows = (From d In context.DocumentEntities
							Join di In context.DocumentInstrumentEntities On d.DocumentId Equals di.DocumentId
							Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
							Where documentIds.Contains(d.DocumentId) AndAlso di.IsPrimary
							Select d.DocumentId, d.DocumentNumber, d.DateRecorded, i.Name).ToList
				Return rows.Select(Function(r) New GrantorGranteeExport With {.DocumentId = r.DocumentId, .DocumentNumber = r.DocumentNumber,
																			 .RecordDateTime = r.DateRecorded, .InstrumentName = r.Name}).ToList
			End Using
		End Function

	End Class
End Namespace
