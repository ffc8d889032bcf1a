Imports System.Collections.Concurrent
Imports System.Data.Entity
Imports System.Data.Entity.Infrastructure
Imports System.Data.SqlClient
Imports System.IO
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Core.Utilities
Imports BrateNo.Common.DocumentAPI
Imports BrateNo.Common.DocumentAPI.Document
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.DocumentRecording
Imports BrateNo.DataAccess.VW.REP.Public
Imports Microsoft.SqlServer.Server

Namespace DAL
Partial Public Class DocumentDal

    ''' <summary>
    ''' Returns the stored DateRecorded equal to the given date, or Nothing when no document
    ''' matches; SingleOrDefault throws if several documents share that exact value.
    ''' </summary>
    Public Function GetRecordDateTime(ByVal recordDate As Date?) As Date?
        Using context = New BrateNoDataContext(_connectionString)
            Return context.DocumentEntities.Where(Function(de) de.DateRecorded = recordDate).Select(Function(de) de.DateRecorded).SingleOrDefault()
        End Using
    End Function
    Public Function IsDocumentFlaggedForiDocRemoval(ByVal documentId As Int64) As Boolean

        Using context = New BrateNoDataContext(_connectionString)
            ' True when any event log entry for this item has exactly this title.
            Return context.EventLogEntities.Where(Function(el) el.ItemId = documentId And el.Title = "Flagged for Removal").Any
        End Using

    End Function

    ''' <summary>
    '''     Removes any existing images and adds new ones for the supplied document id
    ''' </summary>
    ''' <param name="documentId">Document id to work on</param>
    ''' <param name="resourcePath">Resource path that has the image repository</param>
    ''' <param name="imagesToAdd">List of images to add to the supplied document id</param>
    ''' <returns>If null or empty then everything was successful else it contains the exception details.</returns>
    Public Function RemoveExistingImagesAndAddNew(ByVal documentId As Integer, ByVal resourcePath As String, ByVal imagesToAdd As List(Of DataIntegrationWizardImageToAdd)) As String
        Dim result = String.Empty

        Dim imagesAddedToTheRepository As New List(Of String)  'This list is used if a rollback happens to roll back what has already been physically added to disk to this point.
        Dim imagesDeletedFromTheRepository As New Dictionary(Of String, String) 'This list is used if a rollback happens to roll back what has already been physically removed from disk to this point.
        Dim tempImageDeletePath = Path.Combine(resourcePath, "images", "tempimagedelete" & Guid.NewGuid().ToString("N"))

        Using context = New BrateNoDataContext(_connectionString)
            Using transaction = context.Database.BeginTransaction

                Try ' Need to handle failure after images are physically moved or physically added to the repository
                    ' Overall database changes will be rolled back unless successful, but need to rollback those changes to disk as well.

                    ' Remove any existing images
                    Dim imagesToDeleteAsFiles = (From i In context.ImageEntities Where i.DocumentId.HasValue AndAlso i.DocumentId.Value = documentId).ToList

                    ' Get a temp copy of the files on disk associated with the database records
                    If Not Directory.Exists(tempImageDeletePath) Then
                        Directory.CreateDirectory(tempImageDeletePath)
                    End If

                    Dim imagePath As String, imageTempPath As String
                    For Each img In imagesToDeleteAsFiles
                        imagePath = Path.Combine(resourcePath, "images", img.RelativePath, img.Filename)
                        imageTempPath = Path.Combine(tempImageDeletePath, img.Filename)
                        If File.Exists(imagePath) Then
                            File.Move(imagePath, imageTempPath)
                            ' The temp path uses the file name only, so two images with the same
                            ' name in different folders collide there; File.Move or Add then
                            ' throws and the whole replacement rolls back.
                            imagesDeletedFromTheRepository.Add(imageTempPath, imagePath)
                        End If
                    Next

                    ' Save the removal of all the ImageEntity records.
                    context.ImageEntities.RemoveRange(imagesToDeleteAsFiles)
                    ' This runs inside the transaction, so the deleted rows come back if it rolls
                    ' back before Commit.
                    context.SaveChanges()

                    For Each img In imagesToAdd
                        ' Ensure the storage location exists
                        If Not Directory.Exists(Path.Combine(resourcePath, "images", img.ImageEntity.RelativePath)) Then
                            Directory.CreateDirectory(Path.Combine(resourcePath, "images", img.ImageEntity.RelativePath))
                        End If

                        ' Copy the physical file on-disk to the local repository
                        imagePath = Path.Combine(resourcePath, "images", img.ImageEntity.RelativePath, img.ImageEntity.Filename)
                        File.Copy(img.CurrentPathOnDisk, imagePath, True)
                        ' Recorded right after the copy so a rollback deletes only files that were
                        ' actually written.
                        imagesAddedToTheRepository.Add(imagePath)

                        ' Insert database records
                        context.ImageEntities.Add(img.ImageEntity)
                        context.SaveChanges()
                    Next

                    ' Need to update the page field of the document entity
                    Dim documentEntity = (From d In context.DocumentEntities Where d.DocumentId = documentId).SingleOrDefault()
                    ' Pages equals the number of images supplied, so an empty list gives 0. A
                    ' missing document row throws here and undoes everything.
                    documentEntity.Pages = imagesToAdd.Count

                    context.SaveChanges()
                    transaction.Commit()
                Catch ex As Exception
                    ' An empty string means success; otherwise this holds the full exception text.
                    result = ex.ToString

                    ' Rollback undoes every SaveChanges made above. New copies are deleted before
                    ' the originals are moved back, because File.Move fails when the destination
                    ' exists and a new image may sit at an original's path.
                    transaction.Rollback()

                    'Roll back the image files being added.
                    For Each img In imagesAddedToTheRepository
                        File.Delete(img)
                    Next

                    'Roll back the image files being removed.
                    For Each img In imagesDeletedFromTheRepository
                        File.Move(img.Key, img.Value)
                    Next

                Finally
                    ' After a commit the temp folder holds only the removed originals, and after a
                    ' rollback they have been moved back, so whatever remains is discarded. Errors
                    ' are swallowed so cleanup never replaces the returned result.
                    Try
                        If Directory.Exists(tempImageDeletePath) Then
                            For Each fil In Directory.GetFiles(tempImageDeletePath)
                                File.Delete(fil)
                            Next

                            Directory.Delete(tempImageDeletePath)
                        End If
                    Catch ex As Exception

                    End Try

                End Try

            End Using
        End Using

        Return result
    End Function


    Private Function BuildDocumentSetDocument(document As DocumentAPISearchResultItem) As documentSetDocument
        ' modificationdate is an empty string when LastModifiedDate has no value.
        Return New documentSetDocument With {
            .code = "Public",
            .createdate = document.CreateDate.ToString(api_request_datetime_format),
            .datafields = _LoadDocumentAPIResultFields(document.Consideration, document.DocumentNumber, document.Notes, document.ReturnAddressLine1, document.NumberOfPages, document.ReceiptId, document.DocumentId, document.RecordedDate, document.DocumentDate),
            .documentid = CStr(document.DocumentId),
            .documenttitle = document.DocumentNumber,
            .documenttype = document.InstrumentCode,
            .mimetype = String.Format("application/iDoc; type={0}", document.InstrumentCode),
            .modificationdate = If(document.LastModifiedDate.HasValue, document.LastModifiedDate.Value.ToString(api_request_datetime_format), String.Empty)
        }
    End Function


End Class
End Namespace
