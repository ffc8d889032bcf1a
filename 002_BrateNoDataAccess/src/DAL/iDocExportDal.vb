' Reads the data an iDoc export needs and writes back its sync state. For lists of document ids it
' returns related documents, parties, assessor numbers, collateral, custom fields, classes, fees
' and legals. It also returns government lots, historical index listings changed since a cutoff
' and removal events, and it can reset sync queue batches and stamp a listing's modification date.
' Most document readers take an optional caller context so several calls can share one; without it
' they open their own context on the stored connection string and dispose it. The connection
' string is the only state the methods share.
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.Models
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.iDocSync

Namespace DAL

    Partial Public Class iDocExportDal

        ''' <summary>
        ''' Set once by the constructor and used to open every context this class creates for
        ''' itself.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

#Region "Related Documents"
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DbContext)>
        Public Function GetRelatedDocumentsForDocument(documentIds As List(Of Integer),
                                                       Optional outsideContext As BrateNoDataContext = Nothing) _
            As List(Of DocumentRelatedDocument)

            ' A context supplied by the caller is used but not disposed here. Otherwise a new one
            ' lives only for this call, and because the helper returns a List, the rows are loaded
            ' before Using disposes the context.
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    Return _GetRelatedDocumentsForDocument(documentIds, ctx)
                End Using
            Else
                Return _GetRelatedDocumentsForDocument(documentIds, outsideContext)
            End If

        End Function
#End Region

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DbContext)>
        Public Function GetPartiesForDocuments(documentIds As List(Of Integer),
                                               Optional outsideContext As BrateNoDataContext = Nothing) _
            As List(Of DocumentParty)

            ' Same ownership rule as the related-documents reader: the context is disposed only if
            ' this method created it.
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    Return _GetPartiesForDocument(documentIds, ctx)
                End Using
            Else
                Return _GetPartiesForDocument(documentIds, outsideContext)
            End If

        End Function

        Public Function GetGovernmentLotsForExport(townshipLength As Integer, usePrefix As Boolean, useSuffix As Boolean,
                                                   rangeLength As Integer) As GovernmentLots
            Dim newGovernmentLots = New GovernmentLots()

            Using ctx As New BrateNoDataContext(_connectionString)
                ' The inner join drops sections that have no lots and lots whose section id
                ' matches no section. ToList runs the query while the context is still open.
                Dim lotQuery = (From trsEntity In ctx.TownshipRangeSectionEntities
                                Join governmentLotEntity In ctx.GovernmentLotEntities _
                On trsEntity.TownshipRangeSectionID Equals governmentLotEntity.TownshipRangeSectionID
                                Select trsEntity.Township, trsEntity.TownshipDirection, trsEntity.Range,
                                    trsEntity.RangeDirection,
                                    trsEntity.Section, governmentLotEntity.Lot,
                                    governmentLotEntity.LegalCompare).ToList()

                ' Each GovernmentLot is built in memory from the projected columns after the query
                ' has run, so its constructor is never part of the SQL.
                newGovernmentLots.Lots = lotQuery.Select(Function(item) _
            New GovernmentLot(item.Township, item.TownshipDirection, item.Range, item.RangeDirection,
                                  item.Section, item.Lot, item.LegalCompare)).ToList()
            End Using

            Return newGovernmentLots
        End Function

        Public Function GetNewAndChangeHistoricalIndexIdsForiDocExport(criteria As iDocExportCriteria) As _
    List(Of Integer)
            Using ctx As New BrateNoDataContext(_connectionString)
                ' A missing cutoff is replaced with the current time on the caller's own criteria
                ' object, so the caller sees the new value afterwards. With that cutoff, in
                ' practice only listings that have never been stamped are returned.
                If criteria.LastSyncDateTime Is Nothing Then
                    criteria.LastSyncDateTime = Now
                End If

                ' The comparison is strictly later than the cutoff. For example, with a cutoff of
                ' 10:00 a listing modified at 10:05 is included, one modified at 09:00 is
                ' excluded, and one with no modification date is included on every run until it is
                ' stamped.
                Return (From hie In ctx.HistoricalIndexListingEntities
                        Where (hie.LastModifiedDateTime.HasValue AndAlso hie.LastModifiedDateTime.Value > criteria.LastSyncDateTime.Value) OrElse
                              (Not hie.LastModifiedDateTime.HasValue)
                        Select hie.HistoricalIndexListingId).ToList()
            End Using
        End Function

#Region "Removal Documents"
        Public Function GetRemovalsForiDocExport(lastSyncDateTime As DateTime?) As iDocExportRemovals
            Dim removalsToReturn = New iDocExportRemovals()

            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' Matches event log rows whose Title contains either phrase. The trailing Select
                ' returns each row unchanged.
                Dim removalQuery = ctx.EventLogEntities.Where(
                        Function(eventLogEntity) _
                                eventLogEntity.Title.Contains("Flagged For Removal") Or
                                eventLogEntity.Title.Contains("Document Deleted")) _
                    .Select(Function(eventLogEntity) eventLogEntity)

                ' With no cutoff, every matching event ever logged is returned. With one, the test
                ' is inclusive (>=), unlike the strict > used for historical index listings, so an
                ' event logged exactly at the cutoff is returned again on the next run.
                If lastSyncDateTime.HasValue Then
                    removalQuery = removalQuery.Where(
                        Function(result) _
                            result.EventDateTime >= lastSyncDateTime.Value)
                End If

                Dim removalResults As List(Of EventLogEntity) = removalQuery.ToList()

                ' Each event yields one RemovalDocument whose number is derived from the event's
                ' Details and Title. Two events for the same document give two entries, because
                ' nothing removes duplicates.
                removalsToReturn.RemovalDocuments = removalResults.Select(
                        Function(result As EventLogEntity) _
                            New RemovalDocument() With {
                                .DocumentNumber = _DetermineDocumentNumberForRemovalDocument(result.Details, result.Title)
                            }).ToList()
            End Using

            Return removalsToReturn
        End Function
#End Region

        ''' <summary>
        ''' Both updates have no WHERE clause, so every row in both queue tables ends up with
        ''' BatchID 1. The statements are sent separately, so if the second one fails, the first
        ''' stays applied.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RawSql)>
        Public Sub SetExistingQueueItemsToOne()
            Using ctx As New BrateNoDataContext(_connectionString)
                ctx.Database.ExecuteSqlCommand("UPDATE RecordSyncQueue SET BatchID = 1")
                ctx.Database.ExecuteSqlCommand("UPDATE HistoricalIndexRecordSyncQueue SET BatchID = 1")
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DbContext)>
        Public Function GetAssessorNumbersForDocuments(documentIds As List(Of Integer),
                                                       Optional outsideContext As BrateNoDataContext = Nothing) _
                                                       As List(Of DocumentAssessor)
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    ' Results are ordered by DocumentId and then Sort after the helper returns,
                    ' and both branches apply the same ordering.
                    Return _GetAssessorNumbersForDocuments(documentIds, ctx).OrderBy(Function(item) item.DocumentId).
                    ThenBy(Function(item) item.Sort).ToList()
                End Using
            Else
                Return _GetAssessorNumbersForDocuments(documentIds, outsideContext).OrderBy(Function(item) item.DocumentId).ThenBy(Function(item) item.Sort).ToList()
            End If
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DbContext)>
        Public Function GetCollateralInformationForDocuments(documentIds As List(Of Integer),
                                                             Optional outsideContext As BrateNoDataContext = Nothing) _
            As List(Of DocumentCollateral)

            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    Return _GetCollateralInformationForDocuments(documentIds, ctx)
                End Using
            Else
                Return _GetCollateralInformationForDocuments(documentIds, outsideContext)
            End If

        End Function

        ''' <summary>
        ''' This parameter is not Optional, so a caller that wants a context created here must pass
        ''' Nothing explicitly.
        ''' </summary>
        Public Function GetCustomFieldsForDocument(documentId As Integer, outsideContext As BrateNoDataContext) _
            As DocumentCustomFields
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    Return _GetCustomFieldsForDocument(documentId, ctx)
                End Using
            Else
                Return _GetCustomFieldsForDocument(documentId, outsideContext)
            End If
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DbContext)>
        Public Function GetCustomFieldInformationForDocuments(documentIds As List(Of Integer),
                                                              Optional outsideContext As BrateNoDataContext = Nothing) _
            As List(Of DocumentCustomFieldsField)
            ' Same ownership rule: only a context opened here is disposed here.
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    Return _GetCustomFieldInformationForDocuments(documentIds, ctx)
                End Using
            Else
                Return _GetCustomFieldInformationForDocuments(documentIds, outsideContext)
            End If
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DbContext)>
        Public Function GetClassesForDocuments(documentIds As List(Of Integer),
                                               Optional outsideContext As BrateNoDataContext = Nothing) _
            As List(Of DocumentClass)

            ' A caller-supplied context stays open after this returns. A context created here is
            ' closed once the list has been built.
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    Return _GetClassesForDocuments(documentIds, ctx)
                End Using
            Else
                Return _GetClassesForDocuments(documentIds, outsideContext)
            End If

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DbContext)>
        Public Function GetFeesForDocuments(documentIds As List(Of Integer),
                                            Optional outsideContext As BrateNoDataContext = Nothing) _
            As List(Of DocumentFees)

            ' Same caller-context pattern as the other document readers.
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    Return _GetFeesForDocuments(documentIds, ctx)
                End Using
            Else
                Return _GetFeesForDocuments(documentIds, outsideContext)
            End If

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DbContext)>
        Public Function GetLegalsForDocuments(documentIds As List(Of Integer),
                                              Optional outsideContext As BrateNoDataContext = Nothing) _
            As List(Of DocumentLegal)

            ' This empty list is always replaced by one of the two branches below. It is returned
            ' only if the helper itself returns an empty list.
            Dim results As List(Of DocumentLegal) = New List(Of DocumentLegal)()

            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    results = _GetLegalsForDocuments(documentIds, ctx)
                End Using
            Else
                results = _GetLegalsForDocuments(documentIds, outsideContext)
            End If

            Return results
        End Function

        ''' <summary>
        ''' Stamps one listing with the given date. After stamping, the listing leaves the
        ''' never-modified branch of the export query and returns only if a later modification moves
        ''' its date past a future cutoff.
        ''' </summary>
        Public Sub UpdateHistoricalIndexListingLastModDate(listingId As Integer, modDate As Date)
            Using ctx As New BrateNoDataContext(_connectionString)
                'Mark the listing as sync'ed to iDoc
                Dim listing As HistoricalIndexListingEntity = (From hi In ctx.HistoricalIndexListingEntities
                                                               Where hi.HistoricalIndexListingId = listingId
                                                               Select hi).SingleOrDefault()
                ' An unknown id does nothing: no exception is raised and no save is made.
                If listing IsNot Nothing Then
                    listing.LastModifiedDateTime = modDate
                    ctx.SaveChanges()
                End If
            End Using
        End Sub
    End Class
End Namespace
