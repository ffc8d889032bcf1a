Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities.iDocCounty
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.Processors
Imports System.Linq.Expressions

''' <summary>
''' Thin facade over iDocCountyProcessor. Every member forwards to one processor instance, which is
''' created on first use rather than when the service is constructed.
''' </summary>
Public Class iDocCountyService
    ''' <summary>
    ''' Lazy with a factory delegate runs that factory at most once, even under concurrent first
    ''' access. Building the service therefore never touches the processor or a connection.
    ''' </summary>
    Private iDocCountyProcessor As Lazy(Of iDocCountyProcessor)
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Public Sub New()
        ' _connectionString stays Nothing on this path, so the factory later picks the
        ' parameterless processor constructor.
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Public Sub New(ByVal connectionString As String)
        ' The connection string must be assigned before _InitializeDals. The factory reads the
        ' field only when Value is first used, and the field is ReadOnly, so this constructor is
        ' the only place it is set.
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Private Sub _InitializeDals()
        ' This assignment happens in a method rather than a constructor, so the Lazy field cannot
        ' be declared ReadOnly; each constructor calls this method once, so the field is set
        ' before any member runs.
        iDocCountyProcessor = New Lazy(Of iDocCountyProcessor)(Function()
                                                                   ' The factory runs in Lazy's default thread-safe
                                                                   ' mode, so an exception thrown while building the
                                                                   ' processor is cached, and every later Value access
                                                                   ' on this service rethrows it.
                                                                   Return _LoadiDocCountyProcessor()
                                                               End Function)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Private Function _LoadiDocCountyProcessor() As iDocCountyProcessor
        ' A null, empty or whitespace-only string takes this branch. New("  ") therefore behaves
        ' exactly like the parameterless constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New iDocCountyProcessor
        Else
            ' The string is passed untrimmed; only strings containing a non-whitespace character
            ' reach this branch.
            Return New iDocCountyProcessor(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub DeleteDocument(ByVal iDocDocumentId As Integer)
        ' The id is forwarded unchanged; the service keeps no record of deleted documents, so a
        ' second call with the same id is handled however the processor handles it.
        iDocCountyProcessor.Value.DeleteDocument(iDocDocumentId)
    End Sub

    Public Function GetDocument(melriBexDocumentId As Integer, documentNumber As String, departmentName As String) As DocumentEntity
        ' Note the argument order: the id comes first here but last in GetDocumentId, and here it
        ' is a plain Integer rather than a nullable one.
        Return iDocCountyProcessor.Value.GetDocument(melriBexDocumentId, documentNumber, departmentName)
    End Function

    Public Function GetDocumentsForDocumentAlerts(lastAlertDate As Date?, onlyValidatedDocuments As Boolean) As List(Of BrateNo.Common.POCO.DocumentAlertDocument)
        Dim documents As New List(Of BrateNo.Common.POCO.DocumentAlertDocument)
        ' Without a last alert date, the processor is never called and an empty list is returned,
        ' never Nothing. If no other member has been used yet, the processor is not even created.
        If (lastAlertDate.HasValue) Then
            ' Value unwraps the nullable, so the processor always receives a concrete Date.
            documents = iDocCountyProcessor.Value.GetDocumentsForDocumentAlerts(lastAlertDate.Value, onlyValidatedDocuments)
        End If

        ' If the processor returned Nothing, that replaces the empty list, so Nothing can still
        ' come back when a date was given.
        Return documents
    End Function

    ''' <summary>
    ''' melriBexDocumentId may be Nothing and is forwarded unchanged.
    ''' </summary>
    Public Function GetDocumentId(documentNumber As String, departmentName As String, ByVal melriBexDocumentId As Integer?) As Integer
        ' The processor's Integer is returned as is; this layer adds no check for a missing or
        ' zero id.
        Return iDocCountyProcessor.Value.GetDocumentId(documentNumber, departmentName, melriBexDocumentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function GetDocumentImages(ByVal iDocDocumentID As Integer) As List(Of ImageEntity)
        ' The processor's list is returned as the same reference; this layer neither copies nor
        ' filters it.
        Return iDocCountyProcessor.Value.GetDocumentImages(iDocDocumentID)
    End Function

    Public Function GetHistoricalIndexListing(melriBexListingId As Integer, parentId As Integer?, name As String) As HistoricalIndexEntity
        ' parentId may be Nothing and, like name, is forwarded without checks; the entity is
        ' returned as the processor gives it.
        Return iDocCountyProcessor.Value.GetHistoricalIndexListing(melriBexListingId, parentId, name)
    End Function

    Public Function GetHistoricalIndexListingId(melriBexListingId As Integer, parentId As Integer?, name As String) As Integer
        ' This takes the same three arguments in the same order as GetHistoricalIndexListing, but
        ' returns only an Integer from the processor.
        Return iDocCountyProcessor.Value.GetHistoricalIndexListingId(melriBexListingId, parentId, name)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function GetImage(iDocDocumentId As Integer, relativePath As String, filename As String, pageNumber As Integer, department As String, ByVal melriBexImageId As Integer?) As ImageEntity
        ' All six arguments pass straight through in the order received, with melriBexImageId
        ' still nullable.
        Return iDocCountyProcessor.Value.GetImage(iDocDocumentId, relativePath, filename, pageNumber, department, melriBexImageId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function GetHistoricalIndexImage(historicalIndexListingId As Integer, relativePath As String, filename As String, pageNumber As Integer, ByVal melriBexHistoricalIndexImageId As Integer?) As HistoricalIndexImageEntity
        Return iDocCountyProcessor.Value.GetHistoricalIndexImage(relativePath, filename, pageNumber, melriBexHistoricalIndexImageId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub InsertDocument(ByVal iDocDocument As DocumentEntity)
        ' Each insert and update below passes the entity reference to the processor and returns
        ' nothing, so a caller learns of the outcome through exceptions or through changes the
        ' processor makes to the object it was given.
        iDocCountyProcessor.Value.InsertDocument(iDocDocument)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub InsertHistoricalIndexListing(ByVal iDocHIListing As HistoricalIndexEntity)
        iDocCountyProcessor.Value.InsertHistoricalIndexListing(iDocHIListing)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub InsertImage(ByVal iDocImage As ImageEntity)
        iDocCountyProcessor.Value.InsertImage(iDocImage)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub InsertHistoricalIndexImage(ByVal historicalIndexImageEntity As HistoricalIndexImageEntity)
        iDocCountyProcessor.Value.InsertHistoricalIndexImage(historicalIndexImageEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function RemoveDocumentAndRelatedRecords(ByVal iDocDocumentID As Integer) As String
        ' The String result is returned exactly as the processor produces it; this layer does not
        ' inspect it.
        Return iDocCountyProcessor.Value.RemoveDocumentAndRelatedRecords(iDocDocumentID)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub RemoveImageRecord(ByVal imageId As Integer)
        iDocCountyProcessor.Value.RemoveImageRecord(imageId)
    End Sub

    Public Sub SetOption(optionKey As String, optionValue As String)
        ' The option goes to the same processor instance that every other member of this service
        ' uses, and calling this first is enough to create that instance.
        iDocCountyProcessor.Value.SetOption(optionKey, optionValue)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub UpdateDocument(ByVal iDocDocument As DocumentEntity, ByVal images As List(Of DocumentImage), ByVal countyImagePath As String, ByRef response As UpdateIDMParentObjectResponse)
        ' response is ByRef, so the caller's variable is handed on; the method itself returns
        ' nothing, and results reach the caller through that argument.
        iDocCountyProcessor.Value.UpdateDocument(iDocDocument, images, countyImagePath, response)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function UpdateHistoricalListing(ByVal hiEntity As HistoricalIndexEntity, ByVal images As List(Of HistoricalIndexImage), ByVal countyImagePath As String) As UpdateIDMParentObjectResponse
        Dim response As New UpdateIDMParentObjectResponse

        ' Whatever the processor returns, including Nothing, is what the caller receives.
        response = iDocCountyProcessor.Value.UpdateHistoricalListing(hiEntity, images, countyImagePath)

        Return response
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub UpdateHistoricalIndexImage(ByVal historicalIndexImageEntity As HistoricalIndexImageEntity)
        iDocCountyProcessor.Value.UpdateHistoricalIndexImage(historicalIndexImageEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub UpdateImage(ByVal existingImage As ImageEntity)
        iDocCountyProcessor.Value.UpdateImage(existingImage)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function RemoveDuplicateImagesWithNoMelriBexDocumentId(ByVal countyKey As String) As Integer
        ' The Integer comes back from the processor untouched; countyKey is forwarded without
        ' validation.
        Return iDocCountyProcessor.Value.RemoveDuplicateImagesWithNoMelriBexDocumentId(countyKey)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function GetDocumentsWithNoMelriBexDocumentId() As List(Of BrateNo.Common.POCO.iDocCounty.iDocUnmatchedDocument)
        ' This takes no filter arguments; the list, and whether it can be empty or Nothing,
        ' depends entirely on the processor.
        Return iDocCountyProcessor.Value.GetDocumentsWithNoMelriBexDocumentId()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub UpdateMelriBexDocumentId(iDocDocumentId As Integer, melriBexDocumentId As Integer)
        ' Both ids are plain Integers here, unlike the nullable melriBexDocumentId accepted by
        ' GetDocumentId.
        iDocCountyProcessor.Value.UpdateMelriBexDocumentId(iDocDocumentId, melriBexDocumentId)
    End Sub

End Class
