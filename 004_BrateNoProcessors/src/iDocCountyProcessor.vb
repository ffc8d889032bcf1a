' Wraps a lazily created iDocCountyDal to look up, insert, update and remove county document,
' image and historical index records. Lookups first try an external MelriBex id and fall back to
' natural keys such as document number plus department, or relative path, filename and page. The
' two update methods save the parent record first, then compare its stored image rows with the
' supplied image list. Rows with no match are deleted from the database, and their files are
' deleted from disk under the county image path, retrying on IOException. Counts and failures go
' back through an UpdateIDMParentObjectResponse.
Imports System.IO
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.PriteVik
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities.iDocCounty
Imports System.Threading
Imports BrateNo.Common.iDocSync
Imports BrateNo.DataAccess.DAL

Public Class iDocCountyProcessor

#Region "Properties"
    ''' <summary>
    ''' Lazy, so no DAL is built until a method first reads Value. Both constructors create it
    ''' through _InitializeDals.
    ''' </summary>
    Private iDocCountyDal As Lazy(Of iDocCountyDal)
    ''' <summary>
    ''' Only the string constructor sets this field. When it is Nothing or blank, _LoadiDocCountyDal
    ''' uses the DAL's parameterless constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Default constructor
    ''' </summary>
    ''' <remarks></remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        'Initialize all Dals
        _InitializeDals()
    End Sub

    ''' <summary>
    ''' Overridden constructor. Assigns the class connection string property.
    ''' </summary>
    ''' <param name="connectionString"></param>
    ''' <remarks></remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(ByVal connectionString As String)
        ' The lazy factory reads this field only when Value is first accessed, so the value held
        ' at that moment decides which DAL constructor runs.
        _connectionString = connectionString
        'Initialize all Dals
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeDals()
        '#### Lazy Loading Added below. #####
        'Initialzie all Dals
        iDocCountyDal = New Lazy(Of iDocCountyDal)(Function() _LoadiDocCountyDal())
    End Sub
#End Region

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadiDocCountyDal() As iDocCountyDal
        ' A whitespace-only string counts as absent. For example, "  " leads to the parameterless
        ' DAL.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New iDocCountyDal
        Else
            Return New iDocCountyDal(_connectionString)
        End If
    End Function

    ''' <summary>
    ''' Returns Nothing when neither the id lookup nor the number and department lookup finds a
    ''' record. The fallback runs only when the id lookup returns Nothing.
    ''' </summary>
    Public Function GetDocument(melriBexDocumentId As Integer, documentNumber As String, departmentName As String) As DocumentEntity
        'First try getting the record by melriBexDocumentId.  If nothing is found (which is primarily in the case of error correcting an existing record),
        Dim documentEntity = iDocCountyDal.Value.GetDocumentByMelriBexID(melriBexDocumentId)
        'then try getting the record by the documentNumber and departmentName.  This gets the first image for the document.  
        '  Note - the GetImage processor will attempt to sort out all other records.
        If documentEntity Is Nothing Then
            documentEntity = iDocCountyDal.Value.GetDocument(documentNumber, departmentName)
        End If
        Return documentEntity
    End Function

    Public Function GetDocumentsForDocumentAlerts(lastAlertDate As Date?, onlyValidatedDocuments As Boolean) As List(Of DocumentAlertDocument)
        Dim documentAlertDocuments = New List(Of DocumentAlertDocument)()
        ' With no last alert date, no query runs and the caller gets an empty list rather than
        ' Nothing.
        If lastAlertDate.HasValue Then
            documentAlertDocuments = iDocCountyDal.Value.GetDocumentsForDocumentAlerts(lastAlertDate.Value, onlyValidatedDocuments)
        End If
        Return documentAlertDocuments
    End Function


    ''' <summary>
    ''' Returns 0 when nothing is found. The local starts at 0, and 0 means "not found" throughout
    ''' this method.
    ''' </summary>
    Public Function GetDocumentId(documentNumber As String, departmentName As String, melriBexDocumentId As Integer?) As Integer
        Dim iDocDocumentId As Integer
        'First try getting the record by melriBexDocumentId.  If nothing is found (which is primarily in the case of error correcting an existing record),
        If melriBexDocumentId.HasValue Then
            iDocDocumentId = iDocCountyDal.Value.GetDocumentIdByMelriBexID(melriBexDocumentId.Value)
        End If
        'then try getting the record by the documentNumber and departmentName.  This gets the first image for the document.  
        '  Note - the GetImage processor will attempt to sort out all other records.
        If iDocDocumentId = 0 Then
            ' With a blank department name, the match uses the document number alone.
            If Not String.IsNullOrWhiteSpace(departmentName) Then
                iDocDocumentId = iDocCountyDal.Value.GetDocumentId(documentNumber, departmentName)
            Else
                iDocDocumentId = iDocCountyDal.Value.GetDocumentIdByNumber(documentNumber)
            End If
        End If
        Return iDocDocumentId
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Function GetDocumentImages(iDocDocumentID As Integer) As List(Of ImageEntity)
        Return iDocCountyDal.Value.GetDocumentImages(iDocDocumentID)
    End Function

    Public Function GetHistoricalIndexListing(melriBexListingId As Integer, parentId As Integer?, name As String) As HistoricalIndexEntity
        'First try getting the record by melriBexListingId.  If nothing is found (which is primarily in the case of error correcting an existing record),
        Dim historicalIndexEntity = iDocCountyDal.Value.GetHistoricalIndexListingByMelriBexListingId(melriBexListingId)
        'then try getting the record by the name and parentId .  
        If historicalIndexEntity Is Nothing Then
            ' parentId goes to the DAL even when it is Nothing. The DAL then matches on name with
            ' a null parent.
            historicalIndexEntity = iDocCountyDal.Value.GetHistoricalIndexListing(parentId, name)
        End If
        Return historicalIndexEntity
    End Function


    Public Function GetHistoricalIndexListingId(melriBexListingId As Integer, parentId As Integer?, name As String) As Integer
        Dim iDocHistoricalIndexId As Integer
        'First try getting the record by melriBexListingId.  If nothing is found (which is primarily in the case of error correcting an existing record),
        iDocHistoricalIndexId = iDocCountyDal.Value.GetHistoricalIndexListingIdByMelriBexID(melriBexListingId)
        ' Unlike GetHistoricalIndexListing, the name fallback runs only when parentId has a value.
        ' With no parent and no id match, the result stays 0.
        If iDocHistoricalIndexId = 0 AndAlso parentId.HasValue Then
            iDocHistoricalIndexId = iDocCountyDal.Value.GetHistoricalIndexListingId(name, parentId.Value)
        End If
        Return iDocHistoricalIndexId
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Function GetImage(iDocDocumentId As Integer, relativePath As String, filename As String, pageNumber As Integer, department As String, melriBexImageId As Integer?) As ImageEntity
        Dim image As ImageEntity = Nothing
        ' The id lookup is skipped when no external image id is given. Either way, a Nothing
        ' result falls back to matching document, path, filename, page and department.
        If melriBexImageId.HasValue Then
            image = iDocCountyDal.Value.GetImageByMelriBexImageId(melriBexImageId.Value)
        End If
        If image Is Nothing Then
            image = iDocCountyDal.Value.GetImage(iDocDocumentId, relativePath, filename, pageNumber, department)
        End If
        Return image
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Function GetHistoricalIndexImage(relativePath As String, filename As String, pageNumber As Integer, melriBexHistoricalIndexImageId As Integer?) As HistoricalIndexImageEntity
        Dim image As HistoricalIndexImageEntity = Nothing
        ' Same id-then-key order as GetImage, but the fallback key has no document or department.
        If melriBexHistoricalIndexImageId.HasValue Then
            image = iDocCountyDal.Value.GetHistoricalIndexImageByMelriBexHistoricalIndexImageId(melriBexHistoricalIndexImageId.Value)
        End If
        If image Is Nothing Then
            image = iDocCountyDal.Value.GetHistoricalIndexImage(relativePath, filename, pageNumber)
        End If
        Return image
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Sub InsertDocument(iDocDocument As DocumentEntity)
        iDocCountyDal.Value.InsertDocument(iDocDocument)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Sub InsertHistoricalIndexListing(iDocHIListing As HistoricalIndexEntity)
        iDocCountyDal.Value.InsertHistoricalIndexListing(iDocHIListing)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Sub InsertImage(iDocImage As ImageEntity)
        iDocCountyDal.Value.InsertImage(iDocImage)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Sub InsertHistoricalIndexImage(historicalIndexImageEntity As HistoricalIndexImageEntity)
        iDocCountyDal.Value.InsertHistoricalIndexImage(historicalIndexImageEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Function RemoveDocumentAndRelatedRecords(iDocDocumentID As Integer) As String
        Return iDocCountyDal.Value.RemoveDocumentAndRelatedRecords(iDocDocumentID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Sub RemoveImageRecord(imageId As Integer)
        iDocCountyDal.Value.RemoveImageRecord(imageId)
    End Sub

    Public Sub SetOption(optionKey As String, optionValue As String)
        iDocCountyDal.Value.SetOption(optionKey, optionValue)
    End Sub

    ''' <summary>
    ''' The caller supplies the response, and this method only adds to it. ImagesRemovedList must
    ''' already hold a list, since Add is called on it.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Sub UpdateDocument(iDocDocument As DocumentEntity, images As List(Of Common.iDocSync.DocumentImage), countyImagePath As String, ByRef response As UpdateIDMParentObjectResponse)
        ' The document row is saved before images are compared. The stored image rows are then
        ' read by DocumentId, so they reflect the database after the update.
        iDocCountyDal.Value.UpdateDocument(iDocDocument)
        Dim imageEntities As List(Of ImageEntity) = iDocCountyDal.Value.GetDocumentImages(iDocDocument.DocumentId)

        For Each imageEntity As ImageEntity In imageEntities
            Dim image As Common.iDocSync.DocumentImage = Nothing
            ' Blank filename and path become empty strings so that Path.Combine, which rejects
            ' Nothing, can build the path. A missing page becomes 0.
            Dim imageFilename As String = If(String.IsNullOrWhiteSpace(imageEntity.Filename), String.Empty, imageEntity.Filename)
            Dim imageRelativePath As String = If(String.IsNullOrWhiteSpace(imageEntity.RelativePath), String.Empty, imageEntity.RelativePath)
            Dim imagePage As Integer = If(imageEntity.PageNumber.HasValue, imageEntity.PageNumber.Value, 0)
            ' For example, "C:\img", "2020\A" and "1.tif" give "C:\img\2020\A\1.tif". With an
            ' empty relative path and filename, this is the county folder itself, which
            ' File.Exists reports as false.
            Dim filePath As String = Path.Combine(countyImagePath, imageRelativePath, imageFilename)
            Dim retryCount As Integer = 0
            Dim success As Boolean = False
            ' Wait in milliseconds after an IOException, doubled each time: 500, 1000, 2000 and so
            ' on. Ten failures sleep 500 × 1023 = 511,500 ms, about 8.5 minutes, for one file.
            Dim hadFileSystemLock As Integer = 500
            Dim errorMessage As String = String.Empty
            ' A row with an external image id matches on that id; otherwise it matches on page
            ' number. SingleOrDefault throws if two supplied images match, for example two images
            ' on the same page.
            If imageEntity.MelriBexImageId.HasValue Then
                image = images.SingleOrDefault(Function(i) i.ImageId = imageEntity.MelriBexImageId.Value)
            Else
                image = images.SingleOrDefault(Function(i) CInt(i.Page) = imagePage)
            End If
            ' With no matching supplied image, the database row is deleted and counted before the
            ' file is touched. A failed file delete does not restore the row.
            If image Is Nothing Then
                'Image was removed from BrateNo
                iDocCountyDal.Value.RemoveImageRecord(imageEntity.ImageId)
                response.ImagesRemoved += 1
                response.ImagesRemovedList.Add(New iDocSyncImageInfo(imageEntity))
                If File.Exists(filePath) Then
                    ' The loop ends on success, after ten IOExceptions, or at once on any other
                    ' exception, because retryCount is then set above the limit.
                    While success = False AndAlso retryCount < 10
                        Try
                            ' Attempts to delete the file
                            File.Delete(filePath)
                            success = True
                        Catch ex As IOException
                            ' Waits for the file to release by the intended application.
                            Thread.Sleep(hadFileSystemLock)
                            ' delay is doubled before the next iteration
                            retryCount += 1
                            hadFileSystemLock *= 2
                            ' last iteration
                            If retryCount = 10 Then
                                errorMessage = ex.ToString
                            End If
                        Catch ex As Exception
                            ' 11 exceeds the limit of 10, so non-IO errors such as access denied
                            ' are not retried.
                            retryCount = 11
                            errorMessage = ex.ToString
                        End Try
                    End While
                    If success = False Then
                        ' ErrorMessage is overwritten for each failing file, so only the last
                        ' failure in the loop survives.
                        response.ErrorMessage = String.Format("Unable to remove file {0} from file system. Error message: {1}", filePath, errorMessage)
                    End If
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds and returns its own response. Unlike UpdateDocument, it counts removals but does not
    ''' fill ImagesRemovedList.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Function UpdateHistoricalListing(hiEntity As HistoricalIndexEntity, images As List(Of HistoricalIndexImage), countyImagePath As String) As UpdateIDMParentObjectResponse
        Dim response As New UpdateIDMParentObjectResponse
        iDocCountyDal.Value.UpdateHistoricalListing(hiEntity)
        Dim imageEntities As List(Of HistoricalIndexImageEntity) = iDocCountyDal.Value.GeHistoricalIndextImages(hiEntity.HistoricalIndexId)

        For Each imageEntity As HistoricalIndexImageEntity In imageEntities
            Dim retryCount As Integer = 0
            Dim success As Boolean = False
            Dim hadFileSystemLock As Integer = 500
            Dim errorMessage As String = String.Empty
            Dim image As HistoricalIndexImage = Nothing
            Dim imageRelativePath As String = If(String.IsNullOrWhiteSpace(imageEntity.RelativePath), String.Empty, imageEntity.RelativePath)
            Dim imageFilename As String = If(String.IsNullOrWhiteSpace(imageEntity.Filename), String.Empty, imageEntity.Filename)
            Dim filePath As String = Path.Combine(countyImagePath, imageRelativePath, imageFilename)
            ' A positive external id matches by id. Otherwise it tries path, filename and page,
            ' then path and page only. Path and filename comparisons ignore case.
            If imageEntity.MelriBexImageId > 0 Then
                image = images.SingleOrDefault(Function(i)
                                                   Return i.HistoricalIndexImageId = imageEntity.MelriBexImageId
                                               End Function)
            Else
                ' Page is compared as text against PageNumber.ToString. For example, PageNumber 3
                ' matches Page "3" but not "03".
                image = images.SingleOrDefault(Function(i) _
                    i.RelativePath.Equals(imageRelativePath, StringComparison.OrdinalIgnoreCase) _
                    AndAlso i.Filename.Equals(imageFilename, StringComparison.OrdinalIgnoreCase) _
                    AndAlso i.Page = imageEntity.PageNumber.ToString)
                If image Is Nothing Then
                    ' This looser match ignores the filename, so an image at the same path and
                    ' page still counts as present after a rename. SingleOrDefault throws if
                    ' several images share that path and page.
                    image = images.SingleOrDefault(Function(i)
                                                       Return i.RelativePath.Equals(imageRelativePath, StringComparison.OrdinalIgnoreCase) _
                        AndAlso i.Page = imageEntity.PageNumber.ToString
                                                   End Function)
                End If
            End If
            ' Same removal order as UpdateDocument: the database row goes first, then the file.
            If image Is Nothing Then
                'Image was removed from BrateNo
                iDocCountyDal.Value.RemoveHistoricalIndexImageRecord(imageEntity.HistoricalIndexImageId)
                response.ImagesRemoved += 1
                If File.Exists(filePath) Then
                    ' Same backoff as UpdateDocument: 500 ms doubling, at most ten IO attempts,
                    ' and any other exception stops the loop at once.
                    While success = False AndAlso retryCount < 10
                        Try
                            ' Attempts to delete the file
                            File.Delete(filePath)
                            success = True
                        Catch ex As IOException
                            ' Waits for the file to release by the intended application.
                            Thread.Sleep(hadFileSystemLock)
                            ' delay is doubled before the next iteration
                            retryCount += 1
                            hadFileSystemLock *= 2
                            ' last iteration
                            If retryCount = 10 Then
                                errorMessage = ex.ToString
                            End If
                        Catch ex As Exception
                            retryCount = 11
                            errorMessage = ex.ToString
                        End Try
                    End While
                    If success = False Then
                        ' Only the last failing file's message is returned.
                        response.ErrorMessage = String.Format("Unable to remove file {0} from file system. Error message: {1}", filePath, errorMessage)
                    End If
                End If

            End If
        Next
        ' ImagesRemoved is 0 when every stored image row found a match.
        Return response
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Sub UpdateHistoricalIndexImage(historicalIndexImageEntity As HistoricalIndexImageEntity)
        iDocCountyDal.Value.UpdateHistoricalIndexImage(historicalIndexImageEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoMethodsChanged)>
    Public Sub UpdateImage(existingImage As ImageEntity)
        iDocCountyDal.Value.UpdateImage(existingImage)
    End Sub
End Class
