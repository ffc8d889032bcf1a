' Removes a document's child rows and, optionally, its image files from disk. It also reads a
' document's primary instrument, finds the ids of "EXTRA" image types, formats hourly chart
' labels, and builds the named, numbered field list used by the document API. The field-list
' builder passes one list through five loaders in a fixed order: document, fee, party, instrument,
' then legal. Methods that take a dbContext work inside the caller's context, and some of them
' call SaveChanges on it. The API field loaders instead open their own context from
' _connectionString, so they see only committed data.
Imports BrateNo.Common.CustomException
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Responses
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Collection
Imports BrateNo.Common.Enums
Imports BrateNo.Common.DocumentAPI
Imports BrateNo.Common.DocumentAPI.Document
Imports System.IO
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports System.Data.SqlClient
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity.SqlServer
Imports BrateNo.DataAccess.QueueDal

Namespace DAL
    Partial Public Class DocumentDal

        ''' <summary>
        ''' Each DELETE runs at once through raw SQL rather than the change tracker, so tracked
        ''' entities in dbContext are not updated to match. PT55PartyNames and PartyAddresses find
        ''' their rows through a subquery on Parties. They must therefore run before Parties is
        ''' emptied, or the subquery would match nothing and those rows would remain.
        ''' </summary>
        Private Sub _DeleteDocumentChildRecordsForDIW(dbContext As BrateNoDataContext, documentId As Integer, deleteImageRecords As Boolean, deleteImageFiles As Boolean, currentUserId As Integer, machineName As String)
            Dim sql As String
            sql = "DELETE FROM BirthAndDeath WHERE DocID = @DocID"
            ' A new SqlParameter is built for every command because SqlClient does not allow one
            ' parameter object to belong to two commands' parameter collections.
            dbContext.Database.ExecuteSqlCommand(sql, New SqlParameter("@DocID", documentId))

            sql = "DELETE FROM PT55PartyNames WHERE PartyID IN (SELECT PartyID FROM Parties WHERE DocID = @DocID)"
            dbContext.Database.ExecuteSqlCommand(sql, New SqlParameter("@DocID", documentId))

            sql = "DELETE FROM PT55 WHERE DocID = @DocID"
            dbContext.Database.ExecuteSqlCommand(sql, New SqlParameter("@DocID", documentId))

            sql = "DELETE FROM DocInstruments WHERE DocID = @DocID"
            dbContext.Database.ExecuteSqlCommand(sql, New SqlParameter("@DocID", documentId))

            sql = "DELETE FROM PartyAddresses WHERE PartyID IN (SELECT PartyID FROM Parties WHERE DocID = @DocID)"
            dbContext.Database.ExecuteSqlCommand(sql, New SqlParameter("@DocID", documentId))

            sql = "DELETE FROM Parties WHERE DocID = @DocID"
            dbContext.Database.ExecuteSqlCommand(sql, New SqlParameter("@DocID", documentId))

            sql = "DELETE FROM Legals WHERE DocID = @DocID"
            dbContext.Database.ExecuteSqlCommand(sql, New SqlParameter("@DocID", documentId))

            If deleteImageFiles Then

                ' The image rows are only read here. This loop deletes the files on disk, not the
                ' ImageEntities records.
                Dim imageEntities As List(Of ImageEntity) = dbContext.ImageEntities.Where(Function(ie) ie.DocumentId.HasValue AndAlso ie.DocumentId.Value = documentId).Select(Function(ie) ie).ToList()
                Dim optionsDal As OptionsDal = New OptionsDal(_connectionString)
                ' Each file path is the "resource_path" option joined with the image's relative
                ' path and filename. For example, a root of D:\res, a relative path of 2020\01 and
                ' a file named a.tif give D:\res\2020\01\a.tif.
                Dim baseResourcePath As String = optionsDal.GetOptionValue(New OptionCriteria("resource_path"))
                Dim fileFullname As String
                For Each imageEntity In imageEntities
                    fileFullname = Path.Combine(baseResourcePath, imageEntity.RelativePath, imageEntity.Filename)
                    ' Missing files are skipped silently. A file that exists but cannot be deleted
                    ' is logged and the loop moves on, so one locked file does not stop the
                    ' remaining deletions or the AssessorNumbers delete.
                    If File.Exists(fileFullname) Then
                        'Delete the image file from disk
                        Try
                            File.Delete(fileFullname)
                        Catch ex As Exception
                            Dim eventLogEntry As EventLogEntity = New EventLogEntity()
                            eventLogEntry.Title = "Failed to delete image while deleting document"
                            eventLogEntry.Details = ex.Message
                            eventLogEntry.ItemType = EventItemTypes.Document
                            eventLogEntry.ItemId = documentId
                            eventLogEntry.UserId = currentUserId
                            eventLogEntry.Workstation = machineName
                            dbContext.EventLogEntities.Add(eventLogEntry)
                            ' SaveChanges on the shared context writes the log entry right away,
                            ' and it also commits any other pending changes the caller has tracked
                            ' in dbContext.
                            dbContext.SaveChanges()
                        End Try
                    End If
                Next
            End If

            sql = "DELETE FROM AssessorNumbers WHERE DocID = @DocID"
            dbContext.Database.ExecuteSqlCommand(sql, New SqlParameter("@DocID", documentId))
        End Sub

        Private Sub _AddDocumentInstrumentEntity(newDocumentInstrument As DocumentInstrumentEntity, dbContext As BrateNoDataContext)
            ' Saving immediately persists the new row and any other pending changes in the
            ' caller's context.
            dbContext.DocumentInstrumentEntities.Add(newDocumentInstrument)
            dbContext.SaveChanges()
        End Sub


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NonUniqueTestDataRepository)>
        Private Function _DetermineHourlyChartLabel(hour As Integer) As String
            Dim curDate As Date = Date.Today
            Dim fromTime = New Date(curDate.Year, curDate.Month, curDate.Day, hour, 0, 0)
            Return String.Format("{0} - {1}", fromTime.ToShortTimeString, fromTime.AddHours(1).AddMilliseconds(-2).ToShortTimeString)
        End Function

        Private Function _GetPrimaryDocumentInstrumentEntity(documentId As Integer, includeInstrumentEntity As Boolean, dbContext As BrateNoDataContext) As DocumentInstrumentEntity
            Dim singleDocumentInstrument As DocumentInstrumentEntity
            Dim documentInstrumentQuery As IQueryable(Of DocumentInstrumentEntity)

            documentInstrumentQuery = dbContext.DocumentInstrumentEntities.Where(Function(die) die.DocumentId = documentId AndAlso die.IsPrimary).Select(Function(die) die)
            If includeInstrumentEntity Then
                documentInstrumentQuery = documentInstrumentQuery.Include("InstrumentEntity")
            End If
            ' SingleOrDefault returns Nothing when the document has no primary instrument. It
            ' throws InvalidOperationException if more than one row is marked primary.
            singleDocumentInstrument = documentInstrumentQuery.SingleOrDefault()

            Return singleDocumentInstrument
        End Function

        Private Function _GetExtraImageTypeIds(dbContext As BrateNoDataContext) As List(Of Integer)
            Dim imageTypeIdsQuery As IQueryable(Of Integer)

            ' ToUpper makes the name match case-insensitive, so "Extra" and "extra" both qualify.
            ' The result can be empty or hold several ids.
            imageTypeIdsQuery = dbContext.ImageTypeEntities.Where(Function(imageType) imageType.Name.ToUpper().Equals("EXTRA")).Select(Function(imageType) imageType.ImageTypeId)
            Return imageTypeIdsQuery.ToList()
        End Function

        Private Function _LoadDocumentAPIResultFields(consideration As String, documentNumber As String, notes As String, returnAddressLine1 As String,
                                                      numberOfPages As Integer, receiptId As Integer, documentId As Integer, recordDate As Date?, documentDate As Date?) As List(Of documentSetDocumentField)
            Dim dataFields As New List(Of documentSetDocumentField)

            ' The loaders run in this order, so the fields appear in the returned list in the same
            ' order.
            _LoadDocumentAPIDocumentFields(consideration, recordDate, documentDate, documentNumber, notes, returnAddressLine1, numberOfPages, dataFields)
            _LoadDocumentAPIFeeFields(receiptId, documentId, dataFields)
            _LoadDocumentAPIPartyFields(documentId, dataFields)
            _LoadDocumentAPIDocumentInstrumentFields(documentId, dataFields)
            _LoadDocumentAPILegalFields(documentId, dataFields)
            Return dataFields
        End Function

        Private Sub _LoadDocumentAPIDocumentInstrumentFields(documentId As Integer, ByRef dataFields As List(Of documentSetDocumentField))
            Using ctx As New BrateNoDataContext(_connectionString)
                ' The inner join drops a primary document instrument whose InstrumentId has no
                ' matching instrument. In that case nothing is found and no BookPage field is
                ' added.
                Dim documentInstrument = (From di In ctx.DocumentInstrumentEntities
                                          Join i In ctx.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                                          Where di.DocumentId = documentId And di.IsPrimary).FirstOrDefault()

                If documentInstrument?.di IsNot Nothing Then
                    ' Book and Page are joined with a pipe; for example, Book 1234 and Page 56
                    ' give "1234|56". A missing Book or Page becomes an empty side of the pipe, as
                    ' in "|56".
                    dataFields.Add(New documentSetDocumentField() With {.name = "BookPage", .instance = "0", .fieldType = "string", .Value = documentInstrument.di.Book & "|" & documentInstrument.di.Page})
                End If
            End Using
        End Sub

        Private Sub _LoadDocumentAPIPartyFields(documentId As Integer, ByRef dataFields As List(Of documentSetDocumentField))
            Using ctx As New BrateNoDataContext(_connectionString)
                ' The query is not materialized here, so each of the two loops below sends its own
                ' ordered query to the database.
                Dim parties = (From p In ctx.PartyEntities Where p.DocumentId = documentId Order By p.SortOrder)
                Dim counter As Integer

                counter = 0
                ' Grantors and grantees are numbered separately, each starting from 0. Two
                ' grantors and one grantee give Grantor 0, Grantor 1 and Grantee 0. Parties of any
                ' other type produce no field.
                For Each party In parties.Where(Function(p) p.PartyType = PartyTypes.Grantor)
                    ' A party with no name still gets a field, with an empty value, so instance
                    ' numbers stay consecutive.
                    dataFields.Add(New documentSetDocumentField() With {.name = "Grantor", .instance = If(counter.ToString, ""), .fieldType = "string", .Value = If(party.PartyName, "")})
                    counter += 1
                Next

                counter = 0
                For Each party In parties.Where(Function(p) p.PartyType = PartyTypes.Grantee)
                    dataFields.Add(New documentSetDocumentField() With {.name = "Grantee", .instance = counter.ToString, .fieldType = "string", .Value = If(party.PartyName, "")})
                    counter += 1
                Next
            End Using
        End Sub


        ''' <summary>
        ''' One "Legal" field per legal description of the document, in sort order, numbered from 0 like
        ''' the party fields.
        ''' </summary>
        Private Sub _LoadDocumentAPILegalFields(documentId As Integer, ByRef dataFields As List(Of documentSetDocumentField))
            Using ctx As New BrateNoDataContext(_connectionString)
                ' The query is read into a list first, so Count and the index access below work on
                ' memory with a single database query.
                Dim legals = (From l In ctx.LegalEntities Where l.DocumentId = documentId Order By l.SortOrder Select l.Legal).ToList()
                For counter As Integer = 0 To legals.Count - 1
                    dataFields.Add(New documentSetDocumentField() With {.name = "Legal", .instance = counter.ToString, .fieldType = "string", .Value = If(legals(counter), "")})
                Next
            End Using
        End Sub

    End Class
End Namespace
