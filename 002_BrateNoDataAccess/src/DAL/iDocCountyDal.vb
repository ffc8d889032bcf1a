' Provides data access for county recording documents, their images, historical index listings and
' their images, and a key/value option store, all through an Entity Framework context built from
' one connection string. Each public method opens its own iDocCountyDataContext and disposes it
' before returning, so entities handed back are detached, and the Update methods reattach them and
' mark them Modified. Single-record lookups use SingleOrDefault: they yield Nothing or 0 when no
' row matches and throw when several rows match. Document removal and update run inside a database
' transaction, delete child rows with parameterized SQL, and return the exception text on failure
' or an empty string on success.
Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities.iDocCounty
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Public Class iDocCountyDal
        ''' <summary>
        ''' Every method builds a fresh context from this string, so no context or tracked entity is
        ''' shared between calls.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ManuallyExcluded)>
        Public Sub New()
            ' The parameterless constructor reads the connection string from application settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ManuallyExcluded)>
        Public Sub New(connectionString As String)
            ' Lets a caller point this class at a different database, and the string is used
            ' unchanged.
            _connectionString = connectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncludeFromCodeCoverageExcludeIfSonarOk)>
        Public Function ExcludeDocumentFromPublicViewing(documentId As Integer) As String
            Dim returnValue = String.Empty
            Using dbContext = New iDocCountyDataContext(_connectionString)
                Using transaction = dbContext.Database.BeginTransaction()
                    Try
                        Dim iDocDocument = dbContext.DocumentEntities.SingleOrDefault(Function(item) item.DocumentId = documentId)
                        Dim imageEntities = (From ie In dbContext.ImageEntities Where ie.DocId = documentId Select ie).ToList()

                        dbContext.SaveChanges()
                        transaction.Commit()
                    Catch ex As Exception
                        transaction.Rollback()
                        returnValue = ex.ToString()
                    End Try
                End Using
            End Using

            Return returnValue
        End Function

        ''' <summary>
        ''' Returns Nothing when no document has this id. The lookup is on the key, so at most one
        ''' row can match.
        ''' </summary>
        Public Function GetDocument(documentId As Integer) As DocumentEntity
            Dim returnDocument As DocumentEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnDocument = (From de In dbContext.DocumentEntities Where de.DocumentId = documentId Select de).SingleOrDefault()
            End Using

            Return returnDocument
        End Function

        ''' <summary>
        ''' Matches the document number and department exactly. It returns Nothing when none match
        ''' and throws if the pair is not unique.
        ''' </summary>
        Public Function GetDocument(documentNumber As String, departmentName As String) As DocumentEntity
            Dim documentEntity As DocumentEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                documentEntity = (From de In dbContext.DocumentEntities Where de.DocumentNumber = documentNumber And de.Department = departmentName Select de).SingleOrDefault
            End Using

            Return documentEntity
        End Function

        ''' <summary>
        ''' Builds alert records for documents changed strictly after lastModifiedDate.
        ''' InsertDocument and UpdateDocument stamp LastModifiedDate with Now, so documents written
        ''' through them become eligible here.
        ''' </summary>
        Public Function GetDocumentsForDocumentAlerts(lastModifiedDate As Date, onlyValidatedDocuments As Boolean) As List(Of DocumentAlertDocument)

            Dim returnList As New List(Of DocumentAlertDocument)
            Dim documentRecordList As List(Of DocumentEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                ' Parties and AssessorNumbers are eager-loaded so the in-memory projection below
                ' has them without further queries. Rows with a null LastModifiedDate are always
                ' excluded.
                Dim documentsQuery = dbContext.DocumentEntities.Include("Parties").Include("AssessorNumbers").Where(Function(de) de.LastModifiedDate.HasValue AndAlso de.LastModifiedDate.Value > lastModifiedDate).Select(Function(de) de)

                ' When the flag is set, the query is narrowed to documents that have a
                ' ValidatedDate.
                If onlyValidatedDocuments Then
                    documentsQuery = documentsQuery.Where(Function(result) result.ValidatedDate.HasValue)
                End If

                ' The query runs here, and the projection below works on the loaded list rather
                ' than in SQL.
                documentRecordList = documentsQuery.ToList()

                ' A null RecordDateTime becomes Date.MinValue. Party DocumentId and PartyType, and
                ' assessor DocumentId, are read with .Value, so a child row with a null in any of
                ' these makes the whole call throw.
                returnList = documentRecordList.[Select](Function(de) New DocumentAlertDocument() With {
                                                             .DocumentId = de.DocumentId,
                                                             .DocumentNumber = de.DocumentNumber,
                                                             .Department = de.Department,
                                                             .Instrument = de.Instrument,
                                                             .RecordDate = de.RecordDateTime.GetValueOrDefault(),
                                                             .Parties = de.Parties.Select(Function(partyEntity) New DocumentAlertParty With {.PartyName = partyEntity.PartyName, .DocumentId = partyEntity.DocumentId.Value, .PartyId = partyEntity.PartyId, .PartyType = partyEntity.PartyType.Value}).ToList(),
                                                             .AssessorNumbers = de.AssessorNumbers.Select(Function(assessorNumberEntity) New AssessorNumber With {.DocumentId = assessorNumberEntity.DocumentId.Value, .AssessorId = assessorNumberEntity.AssessorId, .AssessorNumber1 = assessorNumberEntity.AssessorNumber}).ToList()
                                                         }).ToList()
            End Using
            Return returnList
        End Function

        ''' <summary>
        ''' Looks up by the external MelriBexDocumentId rather than the local key. It returns
        ''' Nothing when no row matches and throws when several do.
        ''' </summary>
        Public Function GetDocumentByMelriBexID(melriBexDocumentId As Integer) As DocumentEntity
            Dim documentEntity As DocumentEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                documentEntity = (From de In dbContext.DocumentEntities Where de.MelriBexDocumentId = melriBexDocumentId Select de).SingleOrDefault
            End Using

            Return documentEntity
        End Function

        ''' <summary>
        ''' Returns 0 when no document matches, which callers cannot tell apart from a real id of 0.
        ''' It throws if the number and department pair occurs more than once.
        ''' </summary>
        Public Function GetDocumentId(documentNumber As String, departmentName As String) As Integer
            Dim returnDocumentId As Integer
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnDocumentId = (From de In dbContext.DocumentEntities Where de.DocumentNumber = documentNumber And de.Department = departmentName Select de.DocumentId).SingleOrDefault()
            End Using

            Return returnDocumentId
        End Function

        ''' <summary>
        ''' Matches on number alone, across all departments. Unlike GetDocumentId, it never throws
        ''' on duplicates: for example, two matching rows give a list of count 2, so 0 is returned.
        ''' </summary>
        Public Function GetDocumentIdByNumber(documentNumber As String) As Integer
            Dim returnId As Integer
            Using dbContext = New iDocCountyDataContext(_connectionString)
                Dim id = (From de In dbContext.DocumentEntities Where de.DocumentNumber = documentNumber Select de.DocumentId).ToList()
                If id.Count = 1 Then
                    returnId = id(0)
                End If
            End Using

            Return returnId
        End Function

        ''' <summary>
        ''' Returns only the local DocumentId for an external id, or 0 when no row matches.
        ''' </summary>
        Public Function GetDocumentIdByMelriBexID(melriBexDocumentId As Integer) As Integer
            Dim returnDocumentId As Integer
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnDocumentId = (From de In dbContext.DocumentEntities Where de.MelriBexDocumentId = melriBexDocumentId Select de.DocumentId).SingleOrDefault()
            End Using

            Return returnDocumentId
        End Function

        ''' <summary>
        ''' Returns an empty list, not Nothing, when the document has no images.
        ''' </summary>
        Public Function GetDocumentImages(iDocDocumentID As Integer) As List(Of ImageEntity)
            Dim returnImageEntities As List(Of ImageEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnImageEntities = (From ie In dbContext.ImageEntities Where ie.DocId = iDocDocumentID Select ie).ToList()
            End Using

            Return returnImageEntities
        End Function

        ''' <summary>
        ''' Returns all image rows attached to one historical index listing, or an empty list.
        ''' </summary>
        Public Function GeHistoricalIndextImages(historicalIndexId As Integer) As List(Of HistoricalIndexImageEntity)
            Dim returnImageEntities As List(Of HistoricalIndexImageEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnImageEntities = (From ie In dbContext.HistoricalIndexImageEntities Where ie.HistoricalIndexId = historicalIndexId Select ie).ToList()
            End Using

            Return returnImageEntities
        End Function

        ''' <summary>
        ''' The listing is identified by its parent and name together. This method and
        ''' GetHistoricalIndexListingId run the same filter but take their parameters in opposite
        ''' order.
        ''' </summary>
        Public Function GetHistoricalIndexListing(parentId As Integer?, name As String) As HistoricalIndexEntity
            Dim returnHistoricalIndexEntity As HistoricalIndexEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnHistoricalIndexEntity = (From hie In dbContext.HistoricalIndexEntities Where hie.ParentId = parentId And hie.Name = name Select hie).SingleOrDefault()
            End Using

            Return returnHistoricalIndexEntity
        End Function

        ''' <summary>
        ''' Projects only the id, so a missing listing gives 0 instead of Nothing.
        ''' </summary>
        Public Function GetHistoricalIndexListingId(name As String, parentId As Integer?) As Integer
            Dim returnHistoricalIndexId As Integer
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnHistoricalIndexId = (From hie In dbContext.HistoricalIndexEntities Where hie.ParentId = parentId And hie.Name = name Select hie.HistoricalIndexId).SingleOrDefault()
            End Using

            Return returnHistoricalIndexId
        End Function

        ''' <summary>
        ''' Despite the parameter name, the filter compares it with the local HistoricalIndexId.
        ''' </summary>
        Public Function GetHistoricalIndexListingByMelriBexListingId(melriBexListingId As Integer) As HistoricalIndexEntity
            Dim returnHistoricalIndexEntity As HistoricalIndexEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnHistoricalIndexEntity = (From hie In dbContext.HistoricalIndexEntities Where hie.HistoricalIndexId = melriBexListingId Select hie).SingleOrDefault()
            End Using

            Return returnHistoricalIndexEntity
        End Function

        ''' <summary>
        ''' Like the entity lookup above, this compares the argument with HistoricalIndexId. It
        ''' returns that same id when the row exists and 0 otherwise.
        ''' </summary>
        Public Function GetHistoricalIndexListingIdByMelriBexID(melriBexListingId As Integer) As Integer
            Dim returnHistoricalIndexId As Integer
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnHistoricalIndexId = (From hie In dbContext.HistoricalIndexEntities Where hie.HistoricalIndexId = melriBexListingId Select hie.HistoricalIndexId).SingleOrDefault()
            End Using

            Return returnHistoricalIndexId
        End Function

        ''' <summary>
        ''' Returns 0 when neither the external image id nor the path/file/page triple finds a row.
        ''' Either lookup throws if it matches several rows.
        ''' </summary>
        Public Function GetHistoricalIndexIdForImage(relativePath As String, fileName As String, pageNumber As Integer, melriBexImageId As Integer) As Integer
            Dim returnHistoricalIndexId As Integer
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnHistoricalIndexId = (From ie In dbContext.HistoricalIndexImageEntities Where ie.MelriBexImageId = melriBexImageId Select ie.HistoricalIndexId).SingleOrDefault()
                ' Falls back to path, file name and page when no image carries this
                ' MelriBexImageId. A matching image whose HistoricalIndexId is 0 also takes the
                ' fallback.
                If returnHistoricalIndexId = 0 Then
                    returnHistoricalIndexId = (From ie In dbContext.HistoricalIndexImageEntities Where ie.RelativePath = relativePath And ie.Filename = fileName And ie.PageNumber = pageNumber Select ie.HistoricalIndexId).SingleOrDefault()
                End If
            End Using

            Return returnHistoricalIndexId
        End Function

        Public Function GetImage(iDocDocumentId As Integer, relativePath As String, filename As String, pageNumber As Integer, department As String) As ImageEntity
            Dim returnImageEntity As ImageEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                ' The join to DocumentEntities is there only so the department can be checked.
                ' Both sides are lowercased, so "Recorder" and "RECORDER" match.
                returnImageEntity = (From ie In dbContext.ImageEntities
                                     Join de In dbContext.DocumentEntities On ie.DocId Equals de.DocumentId
                                     Where ie.DocId = iDocDocumentId And ie.RelativePath = relativePath And ie.Filename = filename And ie.PageNumber = pageNumber And de.Department.ToLower() = department.ToLower()
                                     Select ie).SingleOrDefault()
            End Using

            Return returnImageEntity
        End Function

        ''' <summary>
        ''' Returns Nothing when no image carries this external id.
        ''' </summary>
        Public Function GetImageByMelriBexImageId(melriBexIamgeId As Integer) As ImageEntity
            Dim returnImageEntity As ImageEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnImageEntity = (From ie In dbContext.ImageEntities Where ie.MelriBexImageId = melriBexIamgeId Select ie).SingleOrDefault()
            End Using

            Return returnImageEntity
        End Function

        ''' <summary>
        ''' Identifies a historical index image by its location and page only. The listing id and
        ''' external id are not considered.
        ''' </summary>
        Public Function GetHistoricalIndexImage(relativePath As String, fileName As String, pageNumber As Integer) As HistoricalIndexImageEntity
            Dim returnEntity As HistoricalIndexImageEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnEntity = (From ie In dbContext.HistoricalIndexImageEntities Where ie.RelativePath = relativePath And ie.Filename = fileName And ie.PageNumber = pageNumber Select ie).SingleOrDefault()
            End Using

            Return returnEntity
        End Function

        ''' <summary>
        ''' Returns Nothing when no historical index image carries this external id.
        ''' </summary>
        Public Function GetHistoricalIndexImageByMelriBexHistoricalIndexImageId(melriBexImageId As Integer) As HistoricalIndexImageEntity
            Dim returnEntity As HistoricalIndexImageEntity
            Using dbContext = New iDocCountyDataContext(_connectionString)
                returnEntity = (From ie In dbContext.HistoricalIndexImageEntities Where ie.MelriBexImageId = melriBexImageId Select ie).SingleOrDefault()
            End Using
            Return returnEntity
        End Function

        Public Function GetLastAlertDate() As Date?
            Dim returnDate As Date? = Nothing
            Using dbContext = New iDocCountyDataContext(_connectionString)
                ' The key "last_document_alert" is the same option that SetOption can write.
                Dim optionEntity = (From oe In dbContext.OptionEntities Where oe.OptionKey = "last_document_alert" Select oe).SingleOrDefault()
                ' A missing option, a blank value, or text that IsDate rejects all yield Nothing
                ' instead of throwing.
                If optionEntity IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(optionEntity.OptionValue) AndAlso IsDate(optionEntity.OptionValue) Then
                    ' CDate parses with the current culture, as IsDate did, so the stored text
                    ' must be in a format that culture accepts.
                    returnDate = CDate(optionEntity.OptionValue)
                End If
            End Using
            Return returnDate
        End Function

        ''' <summary>
        ''' Add marks the document and any untracked child entities reachable from it as Added, so a
        ''' document and its collections are inserted in one SaveChanges.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProbablyOk)>
        Public Sub InsertDocument(iDocDocument As DocumentEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                ' The timestamp is set before saving so the new document shows up in the next
                ' GetDocumentsForDocumentAlerts run.
                iDocDocument.LastModifiedDate = Now
                dbContext.DocumentEntities.Add(iDocDocument)
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Inserts the listing as given. The ParentId/Name pair should stay unique, or the
        ''' SingleOrDefault lookups on it will throw.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProbablyOk)>
        Public Sub InsertHistoricalIndexListing(iDocHiListing As HistoricalIndexEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                dbContext.HistoricalIndexEntities.Add(iDocHiListing)
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Inserts one image row with no check for an existing row at the same path, file and page.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProbablyOk)>
        Public Sub InsertImage(iDocImage As ImageEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                dbContext.ImageEntities.Add(iDocImage)
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Inserts one historical index image row as given.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProbablyOk)>
        Public Sub InsertHistoricalIndexImage(historicalIndexImageEntity As HistoricalIndexImageEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                dbContext.HistoricalIndexImageEntities.Add(historicalIndexImageEntity)
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Deletes the document together with its images and every child table. On failure it
        ''' returns the exception text, and the rollback restores all deletes.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
        Public Function RemoveDocumentAndRelatedRecords(iDocDocumentID As Integer) As String
            Dim returnValue = String.Empty
            Using dbContext = New iDocCountyDataContext(_connectionString)
                Using transaction = dbContext.Database.BeginTransaction()
                    Try
                        ' Children go first so that no child row is left pointing at a Documents
                        ' row that has already been removed.
                        _RemoveDocumentChildren(dbContext, iDocDocumentID, True)

                        ' ExecuteSqlCommand runs on the context's connection inside the open
                        ' transaction, so this delete commits or rolls back with the child
                        ' deletes.
                        dbContext.Database.ExecuteSqlCommand("DELETE FROM Documents WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))

                        dbContext.SaveChanges()
                        transaction.Commit()
                    Catch ex As Exception
                        ' The message is captured before Rollback, so it is still reported even if
                        ' Rollback itself throws.
                        returnValue = ex.ToString()
                        transaction.Rollback()
                    End Try
                End Using
            End Using

            Return returnValue
        End Function


        ''' <summary>
        ''' Runs outside any transaction. An id with no matching row deletes nothing and raises no
        ''' error.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
        Public Sub RemoveImageRecord(imageId As Integer)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM Images WHERE ImageID = @ImageId", New SqlClient.SqlParameter("@ImageId", imageId))
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Deletes a single historical index image by its key. The listing it belonged to is left
        ''' in place.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.RequiresDatabase)>
        Public Sub RemoveHistoricalIndexImageRecord(historicalIndexImageId As Integer)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                dbContext.Database.ExecuteSqlCommand("DELETE FROM HistoricalIndexImages WHERE HistoricalIndexImageID = @ImageId", New SqlClient.SqlParameter("@ImageId", historicalIndexImageId))
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Inserts or updates an option: an existing key has its value overwritten, and a new key
        ''' gets a new row. Both paths are saved in one SaveChanges.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncludeFromCodeCoverageExcludeIfSonarOk)>
        Public Sub SetOption(optionKey As String, optionValue As String)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                Dim optionEntity = (From oe In dbContext.OptionEntities Where oe.OptionKey = optionKey Select oe).SingleOrDefault()
                If optionEntity IsNot Nothing Then
                    optionEntity.OptionValue = optionValue
                Else
                    optionEntity = New OptionEntity With {
                        .OptionKey = optionKey,
                        .OptionValue = optionValue
                    }
                    dbContext.OptionEntities.Add(optionEntity)
                End If

                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Replaces a document's scalar fields and all of its non-image child rows with those on
        ''' the passed entity. It returns an empty string on success, or an error message that
        ''' includes the document number.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncludeFromCodeCoverageExcludeIfSonarOk)>
        Public Function UpdateDocument(iDocDocument As DocumentEntity) As String
            Dim returnValue = String.Empty
            Using dbContext = New iDocCountyDataContext(_connectionString)
                Using transaction = dbContext.Database.BeginTransaction()
                    Try
                        ' removeImages is False, and images are not among the collections re-added
                        ' below, so existing image rows survive an update.
                        _RemoveDocumentChildren(dbContext, iDocDocument.DocumentId, False)

                        ' Every child on the passed entity is re-added as a new row under this
                        ' DocumentId. After the SQL deletes above, the stored children become
                        ' exactly the ones supplied.
                        _PrepareDocumentChildrenForInsert(dbContext, iDocDocument)
                        ' Refreshing the timestamp makes the updated document eligible for the
                        ' next alert query.
                        iDocDocument.LastModifiedDate = Now
                        dbContext.DocumentEntities.Attach(iDocDocument)
                        ' Modified marks every scalar property as changed, so any field left unset
                        ' on the passed entity overwrites the stored value.
                        dbContext.Entry(iDocDocument).State = EntityState.Modified
                        dbContext.SaveChanges()
                        transaction.Commit()
                    Catch ex As Exception
                        ' Both the document number and the full exception are returned, and the
                        ' transaction undoes the child deletes.
                        returnValue = String.Format("Error updating document {0}. Exception: {1}", iDocDocument.DocumentNumber, ex.ToString())
                        transaction.Rollback()
                    End Try
                End Using
            End Using

            Return returnValue
        End Function

        ''' <summary>
        ''' Writes every property of the detached listing. If no row has its key, SaveChanges throws
        ''' because no row was affected.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncludeFromCodeCoverageExcludeIfSonarOk)>
        Public Sub UpdateHistoricalListing(historicalIndexEntity As HistoricalIndexEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                dbContext.HistoricalIndexEntities.Attach(historicalIndexEntity)
                dbContext.Entry(historicalIndexEntity).State = EntityState.Modified
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Same full overwrite as UpdateHistoricalListing, applied to a historical index image row.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncludeFromCodeCoverageExcludeIfSonarOk)>
        Public Sub UpdateHistoricalIndexImage(historicalIndexImageEntity As HistoricalIndexImageEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                dbContext.HistoricalIndexImageEntities.Attach(historicalIndexImageEntity)
                dbContext.Entry(historicalIndexImageEntity).State = EntityState.Modified
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Same full overwrite for an image row. Entities from GetImage can be modified and passed
        ''' back here because they are detached.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IncludeFromCodeCoverageExcludeIfSonarOk)>
        Public Sub UpdateImage(existingImage As ImageEntity)
            Using dbContext = New iDocCountyDataContext(_connectionString)
                dbContext.ImageEntities.Attach(existingImage)
                dbContext.Entry(existingImage).State = EntityState.Modified
                dbContext.SaveChanges()
            End Using
        End Sub

        ''' <summary>
        ''' Only UpdateDocument calls this, after the matching SQL deletes, so each child is
        ''' inserted fresh rather than updated.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PrivateHelper)>
        Private Sub _PrepareDocumentChildrenForInsert(dbContext As iDocCountyDataContext, iDocDocument As DocumentEntity)
            For Each assessorNumberEntity As AssessorNumberEntity In iDocDocument.AssessorNumbers
                ' Copying the parent id makes every child reference this document even if the
                ' caller left it unset.
                assessorNumberEntity.DocumentId = iDocDocument.DocumentId
                dbContext.Entry(assessorNumberEntity).State = EntityState.Added
            Next

            For Each collateralEntity As CollateralEntity In iDocDocument.Collaterals
                collateralEntity.DocumentId = iDocDocument.DocumentId
                dbContext.Entry(collateralEntity).State = EntityState.Added
            Next

            For Each customFieldSEntity As CustomFieldEntity In iDocDocument.CustomFields
                customFieldSEntity.DocumentId = iDocDocument.DocumentId
                dbContext.Entry(customFieldSEntity).State = EntityState.Added
            Next

            For Each documentClassEntity As DocumentClassEntity In iDocDocument.DocumentClasses
                documentClassEntity.DocumentId = iDocDocument.DocumentId
                dbContext.Entry(documentClassEntity).State = EntityState.Added
            Next

            For Each legalEntity As LegalEntity In iDocDocument.Legals
                legalEntity.DocumentId = iDocDocument.DocumentId
                dbContext.Entry(legalEntity).State = EntityState.Added
            Next

            For Each partyEntity As PartyEntity In iDocDocument.Parties
                partyEntity.DocumentId = iDocDocument.DocumentId
                dbContext.Entry(partyEntity).State = EntityState.Added
            Next

            For Each relatedDocumentEntity As RelatedDocumentEntity In iDocDocument.RelatedDocuments
                relatedDocumentEntity.DocumentId = iDocDocument.DocumentId
                dbContext.Entry(relatedDocumentEntity).State = EntityState.Added
            Next
        End Sub

        ''' <summary>
        ''' Issues one parameterized DELETE per child table, keyed on DocID, inside whatever
        ''' transaction the caller has open.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PrivateHelper)>
        Private Sub _RemoveDocumentChildren(dbContext As iDocCountyDataContext, iDocDocumentID As Integer, removeImages As Boolean)
            dbContext.Database.ExecuteSqlCommand("DELETE FROM AssessorNumbers WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))
            dbContext.Database.ExecuteSqlCommand("DELETE FROM Collateral WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))
            dbContext.Database.ExecuteSqlCommand("DELETE FROM CustomFields WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))
            dbContext.Database.ExecuteSqlCommand("DELETE FROM DocClasses WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))
            ' Images are removed only when the whole document is being deleted, and UpdateDocument
            ' passes False so pages are kept.
            If removeImages Then
                dbContext.Database.ExecuteSqlCommand("DELETE FROM Images WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))
            End If
            dbContext.Database.ExecuteSqlCommand("DELETE FROM Legals WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))
            dbContext.Database.ExecuteSqlCommand("DELETE FROM Parties WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))
            dbContext.Database.ExecuteSqlCommand("DELETE FROM RelatedDocs WHERE DocID = @DocId", New SqlClient.SqlParameter("@DocId", iDocDocumentID))
        End Sub
    End Class
End Namespace
