' Builds the list of documents offered for SVQ purge for one department, instrument and
' recording-date range. GetSVQsToPurge reads the matching documents with their instruments and
' parties through one data context. It projects each into an SVQRemovalItem, sorts by DocumentID
' and then closes the context. Afterwards it fills in each item's party names, instrument
' descriptions, dockets and legals through per-document lookups run in parallel.
Imports System.Data.Entity
Imports System.Data.Entity.SqlServer
Imports BrateNo.Common
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.Filters
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.Models
Imports BrateNo.Common.Resources
Imports BrateNo.Common.Security
Imports BrateNo.Common.Utils
Imports BrateNo.DataAccess.Data
Imports BrateNoSecUtil
Imports BrateNo.Common.Services
Imports System.Security
Imports PG = PasswordGenerator

Namespace DAL
    Partial Public Class DocumentDal

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MethodTooLarge)>
        Public Function GetSVQsToPurge(departmentID As Integer, instrumentID As Integer, beginDate As Date, endDate As Date) As List(Of SVQRemovalItem)
            ' When no document matches, an empty list is returned, never Nothing.
            Dim svqRemovalItems As New List(Of SVQRemovalItem)

            'Create Data Context
            Using ctx = New BrateNoDataContext(_connectionString)
                ' Both date bounds are inclusive and compare full date-times, so an endDate at
                ' midnight leaves out documents recorded later that same day.
                Dim query = From de In ctx.DocumentEntities
                            Where de.DepartmentId = departmentID AndAlso
                                  de.DateRecorded.Value >= beginDate AndAlso
                                  de.DateRecorded.Value <= endDate
                            Select de
                ' Instruments with their InstrumentEntity, and the parties below, are eager-loaded
                ' so the in-memory projection after AsEnumerable finds them already loaded.
                Dim queryResponse = query.Include(Function(docEntity) _
                        docEntity.DocumentInstruments.Select(Function(docInstrument) docInstrument.InstrumentEntity))
                queryResponse = queryResponse.Include(Function(docEntity) _
                      docEntity.Parties)

                ' A document is kept once if any of its instruments is the primary one with this
                ' id. The first grantor (type 1) and grantee (type 2) are taken by lowest
                ' SortOrder, or empty when none exists. Missing Pages become 0. The documents come
                ' from SQL with their parties; the first party of each kind is picked from those
                ' (SQLite has no APPLY join for a first row in the projection).
                Dim documents = queryResponse.Where(Function(docEntity) _
                                  docEntity.DocumentInstruments.Any(Function(docInstrument) _
                                 (docInstrument.InstrumentId = instrumentID AndAlso
                                  docInstrument.IsPrimary))).AsEnumerable().Select(Function(de) New SVQRemovalItem With {
                                      .DocumentID = de.DocumentId,
                    .DocDate = de.DocumentDate.Value,
                    .DocNumber = de.DocumentNumber,
                    .FirstGrantee = If(de.Parties.Any(Function(item) item.PartyType = PartyTypes.Grantee), de.Parties.OrderBy(Function(party) party.SortOrder).FirstOrDefault(Function(party) party.PartyType = PartyTypes.Grantee).PartyName, String.Empty),
                    .FirstGrantor = If(de.Parties.Any(Function(item) item.PartyType = PartyTypes.Grantor), de.Parties.OrderBy(Function(party) party.SortOrder).FirstOrDefault(Function(party) party.PartyType = PartyTypes.Grantor).PartyName, String.Empty),
                    .Pages = If(de.Pages, 0),
                    .RecordDate = de.DateRecorded.Value
                })

                ' The sort runs in memory after projection. ToList executes the query while ctx is
                ' still open, so it must stay before End Using.
                svqRemovalItems = documents.OrderBy(Function(x) x.DocumentID).ToList()
            End Using

            ' This runs after the context is disposed, so these lookups cannot use ctx. Each
            ' lambda writes only its own item, and ForAll changes items in place without
            ' reordering the list.
            svqRemovalItems.AsParallel().ForAll(Sub(y)
                                                    ' Argument 2 asks for grantees and 1 for grantors,
                                                    ' the same PartyType codes the projection uses for
                                                    ' FirstGrantee and FirstGrantor.
                                                    y.Grantee = GetPartyNamesBySVQSeq(y.DocumentID, 2)
                                                    y.Grantor = GetPartyNamesBySVQSeq(y.DocumentID, 1)
                                                    y.InstrumentDescription = GetInstrumentDescriptionsBySVQSeq(y.DocumentID)
                                                    y.Dockets = GetDocketNumbers(y.DocumentID)
                                                    y.Legals = GetLegalsBySVQSeq(y.DocumentID)
                                                End Sub)
            ' ForAll returns only after every item is filled, and the items keep the DocumentID
            ' order from the sort.
            Return svqRemovalItems
        End Function
    End Class
End Namespace
