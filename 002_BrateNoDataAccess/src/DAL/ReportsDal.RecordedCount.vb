' Two reads from the document store: one counts recorded documents for an auto-index audit report,
' the other lists the item ids that auto-indexing filled in "legal" fields for one document. Each
' method opens its own data context from the shared _connectionString field and disposes it before
' returning, so the methods keep no state between calls and can be called in any order.
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class ReportsDal

#Region "Document Listing Sub Reports"

        ''' <summary>
        ''' The date window is half-open: DateRecorded must be after StartDate and no later than
        ''' EndDate, so a document recorded exactly at StartDate is not counted. Only primary
        ''' instrument links qualify.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseQuery)>
        Public Function GetRecordedDocumentCount(criteria As AutoIndexAuditReportCriteria) As Integer
            Dim recordedDocsCount As Integer

            ' An empty filter list switches the group condition off. With filters set, the
            ' left-joined row of an ungrouped instrument matches no filter id and drops out.
            Dim instrumentGroupIds = criteria.InstrumentGroupFilters.Select(Function(x) x.Value).ToList

            Using context As New BrateNoDataContext(_connectionString)
                ' The group join is a left join, so an instrument with no group still yields one
                ' row when no filter is set. An instrument in several groups yields one row per
                ' group, so document ids are made distinct before counting.
                Dim recordedDocsQuery = From documents In context.DocumentEntities
                                        Join docInstruments In context.DocumentInstrumentEntities On
                                                documents.DocumentId Equals docInstruments.DocumentId
                                        From instrumentGroups In
                                            context.InstrumentGroupInstrumentEntities.Where(
                                                Function(igi) igi.InstrumentId = docInstruments.InstrumentId) _
                                                .DefaultIfEmpty()
                                        Where documents.DateRecorded > criteria.StartDate And
                                              documents.DateRecorded <= criteria.EndDate And
                                              docInstruments.IsPrimary _
                                              And (instrumentGroupIds.Count = 0 OrElse
                                                       instrumentGroupIds.Contains(instrumentGroups.
                                                                                   InstrumentGroupId))
                                        Select documents.DocumentId


                ' Example: a document whose primary instrument is in filtered groups 3 and 5
                ' yields two rows but adds one to the count.
                recordedDocsCount = recordedDocsQuery.Distinct().Count()
            End Using

            Return recordedDocsCount
        End Function

        Public Function GetAutoIndexedLegalItemIds(documentId As Long) As List(Of Integer?)
            Dim autoIndexedLegalItemsIds As List(Of Integer?)

            Using context As New BrateNoDataContext(_connectionString)
                ' Field names starting with "legal" are kept, and each item id appears once even
                ' when several legal fields share it.
                autoIndexedLegalItemsIds = (From autoIndexing In context.AutoIndexFieldEntryEntities
                                            Where autoIndexing.DocumentID = documentId And autoIndexing.FieldName.StartsWith("legal")
                                            Order By autoIndexing.ItemID
                                            Select autoIndexing.ItemID).Distinct().ToList()
            End Using

            ' A document with no matching entries gives an empty list, not Nothing.
            Return autoIndexedLegalItemsIds
        End Function

#End Region

    End Class
End Namespace
