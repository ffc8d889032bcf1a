Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Public Class ImageDal


    ''' <summary>
    ''' The connection string to be used for all read and write operations.
    ''' </summary>
    Private ReadOnly _connectionString As String

    ''' <summary>
    '''  using parameterless constructor to retrieve the primary connectionstring
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        ' The connection string comes from application settings. All other members open a new
        ' context with it for each call.
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    ''' <summary>
    ''' A constructor to allow the authentication DataContext to be set to a test database.
    ''' </summary>
    ''' <param name="connectionString">The connection string used by the authentication DataContext</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>
    ''' Adds an image record
    ''' </summary>
    ''' <param name="currentImage">The image to be added</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
    Public Sub AddImageEntity(currentImage As ImageEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)
            dataContext.ImageEntities.Add(currentImage)
            dataContext.SaveChanges()
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
    Public Function GetImageEntity(imageID As Integer) As ImageEntity

        Dim currentImage As ImageEntity

        Using dataContext = New BrateNoDataContext(_connectionString)
            ' Returns Nothing when no image has this id, and throws if more than one does.
            currentImage = dataContext.ImageEntities.Where(Function(ie) ie.ImageId = imageID).Select(Function(ie) ie).SingleOrDefault()
        End Using

        Return currentImage

    End Function

    ''' <summary>
    ''' Adds an image, if it is in the document and its page number is > number of pages increment Pages in the document by 1
    ''' </summary>
    ''' <param name="imageEntity">The image to be added</param>
    ''' <returns>true if succeeded, false if it did not</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Transaction)>
    Public Function AddImageEntityAndIncrementDocumentPages(imageEntity As ImageEntity) As Boolean
        Dim succeeded As Boolean

        Using dataContext = New BrateNoDataContext(_connectionString)
            ' The insert and the page update commit together. Any exception rolls both back and is
            ' swallowed, so the caller sees only False. False also covers a missing document and a
            ' page count that was already high enough.
            Using transaction = dataContext.Database.BeginTransaction()
                Try
                    dataContext.ImageEntities.Add(imageEntity)
                    dataContext.SaveChanges()
                    ' The image was saved just above, inside the transaction, so this count
                    ' includes it. A null DocumentId makes the comparison Nothing, which is
                    ' coalesced to False, so an image with no document matches no rows.
                    Dim totalNumberOfImages = dataContext.ImageEntities.Where(Function(ie) If(ie.DocumentId = imageEntity.DocumentId, False)).Select(Function(ie) ie.ImageId).Count()
                    Dim documentEntity = dataContext.DocumentEntities.Where(Function(de) If(de.DocumentId = imageEntity.DocumentId, False)).Select(Function(de) de).SingleOrDefault
                    If documentEntity IsNot Nothing Then
                        Dim pages = documentEntity.Pages
                        ' Pages is only ever raised, never lowered. For example, with Pages = 3
                        ' and 4 images now stored, Pages becomes 4. With Pages = 5 and 4 images it
                        ' stays 5 and the method returns False.
                        If pages < totalNumberOfImages Then
                            documentEntity.Pages = totalNumberOfImages
                            succeeded = True
                        End If
                        dataContext.SaveChanges()
                    End If
                    dataContext.SaveChanges()
                    transaction.Commit()
                Catch ex As Exception
                    transaction.Rollback()
                    succeeded = False
                End Try
            End Using
        End Using
        Return succeeded
    End Function

    ''' <summary>
    ''' This method gets all the ImageEntity records for a specific document.
    ''' </summary>
    ''' <returns>A list of image records.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ReadOnlyQuery)>
    Public Function GetImageEntitiesForDocument(documentId As Integer) As List(Of ImageEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Dim query = From imageEntity In dataContext.ImageEntities Where imageEntity.DocumentId = documentId

            Return query.ToList()
        End Using
    End Function

    ''' <summary>
    '''  Gets all the image information for the images for a given document
    ''' </summary>
    ''' <param name="documentId">ID of the document being queried on</param>
    ''' <returns>A list of image information</returns>
    Public Function GetImagesByDocumentId(documentId As Integer) As List(Of ImageInfo)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Dim imageInfo As IQueryable(Of ImageInfo) = From imageEntity In dataContext.ImageEntities Where imageEntity.DocumentId = documentId Select New ImageInfo With {.ImageId = imageEntity.ImageId, .Filename = imageEntity.Filename, .RelativePath = imageEntity.RelativePath, .PageNumber = imageEntity.PageNumber}

            Return imageInfo.ToList

        End Using
    End Function

    Public Function GetImagesForDocuments(documentIds As List(Of Integer)) As List(Of ImageInfo)
        Dim allDocumentImages As New List(Of ImageInfo)()

        Using dataContext = New BrateNoDataContext(_connectionString)

            Dim DocumentIdBatch As List(Of Integer)
            Dim tempList As New List(Of Integer)
            Dim total As Integer = documentIds.Count
            Dim pos As Integer = 0
            ' The batches are taken from a copy, so RemoveRange never changes the caller's list.
            tempList.AddRange(documentIds)
            While pos < total
                ' Ids are sent in batches of at most 1000 so each Contains becomes a bounded IN
                ' list. For example, 2500 ids run as batches of 1000, 1000 and 500. An empty list
                ' skips the loop and returns an empty list. A null list throws at Count.
                DocumentIdBatch = tempList.Take(1000).ToList()
                pos += DocumentIdBatch.Count
                tempList.RemoveRange(0, DocumentIdBatch.Count)
                ' A duplicate id that falls into two different batches returns that document's
                ' images once per batch. A null DocumentId maps to 0 because ImageInfo.DocumentId
                ' is not nullable.
                Dim imageInfo As IQueryable(Of ImageInfo) = From imageEntity In dataContext.ImageEntities Where DocumentIdBatch.Contains(imageEntity.DocumentId) Select New ImageInfo With {.DocumentId = If(imageEntity.DocumentId.HasValue, imageEntity.DocumentId.Value, 0), .ImageId = imageEntity.ImageId, .Filename = imageEntity.Filename, .RelativePath = imageEntity.RelativePath, .PageNumber = imageEntity.PageNumber}
                allDocumentImages.AddRange(imageInfo.ToList())
            End While


        End Using

        Return allDocumentImages
    End Function

    ''' <summary>
    '''  Gets all the image types ordered by their ID
    ''' </summary>
    ''' <returns>A list of image types</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ReadOnlyQuery)>
    Public Function GetImageTypeEntities() As List(Of ImageTypeEntity)
        Using dataContext = New BrateNoDataContext(_connectionString)
            Dim imageTypeEntities As IQueryable(Of ImageTypeEntity) = From ite In dataContext.ImageTypeEntities Order By ite.ImageTypeId Select ite

            Return imageTypeEntities.ToList

        End Using
    End Function

    ''' <summary>
    ''' retrieves all images for the passed in documentid and loads the PrintImageInfo poco with the image info
    ''' </summary>
    Public Function GetPrintImageInfosForDocument(documentId As Integer) As List(Of PrintImageInfo)
        Dim imageInfos = New List(Of PrintImageInfo)()
        ' These ids are compared with ImageTypeId below. An image whose ImageTypeId is null gets
        ' False for both IsExtra and IsPrivate.
        Dim ExtraImageTypeId As Integer = 3
        Dim PrivateImageTypeId As Integer = 2

        Using context = New BrateNoDataContext(_connectionString)
            ' The results are sorted by PageNumber. A null PageNumber is returned as 0.
            Dim results As IQueryable(Of PrintImageInfo) = From imageEntity In context.ImageEntities Where imageEntity.DocumentId = documentId _
                                                           Order By imageEntity.PageNumber _
                                                           Select New PrintImageInfo With {.ItemId = If(imageEntity.DocumentId.HasValue, imageEntity.DocumentId.Value, 0), .ImagePath = imageEntity.RelativePath, .IsExtra = (imageEntity.ImageTypeId.HasValue AndAlso imageEntity.ImageTypeId.Value = ExtraImageTypeId), .IsPrivate = (imageEntity.ImageTypeId.HasValue AndAlso imageEntity.ImageTypeId.Value = PrivateImageTypeId), .PageNumber = If(imageEntity.PageNumber.HasValue, imageEntity.PageNumber.Value, 0), .FileName = imageEntity.Filename}

            imageInfos = results.ToList()
        End Using

        Return imageInfos
    End Function

    ''' <summary>
    ''' Updates an existing image record
    ''' </summary>
    ''' <param name="currentImage">The image to be updated</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
    Public Sub UpdateImage(currentImage As ImageEntity)
        Using context = New BrateNoDataContext(_connectionString)
            ' Marking the entity Modified writes every mapped column from the passed object. Any
            ' property left unset overwrites the stored value.
            context.ImageEntities.Attach(currentImage)
            context.Entry(currentImage).State = EntityState.Modified

            context.SaveChanges()
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
    Public Sub UpdateImageFileAndPath(imageId As Integer, relativePath As String, fileName As String)
        Using context = New BrateNoDataContext(_connectionString)
            Dim query = From imageEntity In context.ImageEntities Where imageEntity.ImageId = imageId
            ' Throws if more than one row has this id. Does nothing when none is found.
            Dim matchingImage = query.SingleOrDefault()
            If matchingImage IsNot Nothing Then
                matchingImage.RelativePath = relativePath
                matchingImage.Filename = fileName
                context.SaveChanges()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Sets LastModifiedDate on all images tied to document to current date/time
    ''' </summary>
    ''' <param name="documentId">Primary key for the document who's pages are being re-sequenced</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
    Public Sub UpdateLastModifiedDateToNowOnAllImagesForDocument(documentId As Integer)
        Using context = New BrateNoDataContext(_connectionString)
            Dim matchingImages = (From ie As ImageEntity In context.ImageEntities Where ie.DocumentId = documentId).ToList
            ' Now is local time, read once per image, so the stamps within one call can differ
            ' slightly.
            matchingImages.ForEach(Sub(item)
                                       item.LastModified = Now
                                   End Sub)
            context.SaveChanges()
        End Using
    End Sub
    ''' <summary>
    ''' Set LastModifiedDate on the image associated with the documentid and pagenumber.
    ''' </summary>
    ''' <param name="documentId">Primary key for the document who's pages are being re-sequenced</param>
    ''' <param name="pageNumber">New page number that the image will be changed to</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseAccess)>
    Public Sub UpdateLastModifiedDateToNow(documentId As Integer, pageNumber As Integer)
        Using context = New BrateNoDataContext(_connectionString)
            ' Throws if two images of the document share this page number. Does nothing when none
            ' matches.
            Dim matchingImage = (From ie As ImageEntity In context.ImageEntities Where ie.DocumentId = documentId And ie.PageNumber = pageNumber).SingleOrDefault
            If matchingImage IsNot Nothing Then
                matchingImage.LastModified = Now
                context.SaveChanges()
            End If
        End Using
    End Sub

End Class
End Namespace
