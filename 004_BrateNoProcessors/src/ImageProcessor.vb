' Wraps image storage and conversion for the rest of the program. Its data-access methods forward
' to an ImageDal and an OptionsDal that are built lazily from an optional connection string. Its
' conversion methods hand work to an IxroliaAtalasoft utility, and a PDF can be round-tripped as
' Base64 through temporary files in a working folder under the configured resource path.
' WriteAnnotationDataToFile walks a folder tree of TIFFs, logs chosen annotations per page, and
' burns the kept ones into copies. While it runs it listens for a cancellation event and publishes
' one progress event per file.
#Region " Namespaces "

Imports System.ComponentModel
Imports System.Globalization
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.Codec.Tiff
Imports Atalasoft.Imaging.Metadata
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL
Imports Prism.Events
Imports IxroliaAtalasoft

#End Region ' Namespaces

Public Class ImageProcessor
#Region " Private Fields "

  ''' <summary>
  ''' Lazy wrappers, so no DAL is built until a method first uses it; with Lazy's default mode only
  ''' one instance is created even across threads.
  ''' </summary>
  Private _optionsDal As Lazy(Of OptionsDal)

  Private _imageDal As Lazy(Of ImageDal)
  ''' <summary>
  ''' Stays Nothing when the parameterless constructor is used, and the DAL factories then use the
  ''' DALs' own parameterless constructors.
  ''' </summary>
  Private ReadOnly _connectionString As String

  ''' <summary>
  ''' Set by the cancellation event handler and read before each file in WriteAnnotationDataToFile;
  ''' nothing shown resets it.
  ''' </summary>
  Private _annotationWriterIsCancelling As Boolean

#End Region ' Private Fields

#Region " Constructors "

  ''' <summary>
  ''' Builds only the lazy factories here; no database work happens until a DAL-backed method is
  ''' called.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
  Sub New()
    _InitializeDals()
  End Sub

  ''' <summary>
  ''' A Nothing, empty or whitespace value gives the same DALs as the parameterless constructor.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
  Public Sub New(connectionString As String)
    _connectionString = connectionString
    _InitializeDals()
  End Sub

#End Region ' Constructors

#Region " Public Methods "

  ''' <summary>
  ''' Like the other data-access members below, this forwards straight to the lazily created
  ''' ImageDal and adds no checks of its own.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Sub AddImageEntity(imageEntityToAdd As ImageEntity)
    _imageDal.Value.AddImageEntity(imageEntityToAdd)
  End Sub

  ''' <summary>
  ''' Writes the decoded PDF to a temporary file, converts it to TIFF through ConvertPDFToTiff,
  ''' reads the TIFF back as Base64 and deletes both temporary files. If any step throws, the
  ''' temporary files are still removed and the exception reaches the caller.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WebServiceCall)>
  Public Function ConvertPDFBase64ToTifBase64(pdfBase64String As String) As String
    ' Seeded from a new GUID's hash so that instances created in quick succession do not share a
    ' time-based seed.
    Dim randomGen As New Random(Guid.NewGuid().GetHashCode())
    Dim randomNumber As String
    Dim pdfTempFileName As String
    Dim outputTiffFileName As String
    Dim resourcePath As String
    Dim pdfConvertDirectoryPath As String
    Dim pdfSourceFilePath As String

    ' The working folder is "Images\pdfconvert_working" under the resource_path option and is
    ' created on demand.
    resourcePath = _optionsDal.Value.GetOptionValue(New OptionCriteria("resource_path"))
    pdfConvertDirectoryPath = System.IO.Path.Combine(resourcePath, "Images", "pdfconvert_working")
    If Not System.IO.Directory.Exists(pdfConvertDirectoryPath) Then System.IO.Directory.CreateDirectory(pdfConvertDirectoryPath)
    ' Next's upper bound is exclusive, so the number runs from 1 to 999999; the PDF and the TIFF
    ' names share it.
    randomNumber = randomGen.Next(1, 1000000).ToString()
    pdfTempFileName = $"pdftemp_{randomNumber}.pdf"
    outputTiffFileName = $"pdftemp_{randomNumber}.tif"
    pdfSourceFilePath = System.IO.Path.Combine(pdfConvertDirectoryPath, pdfTempFileName)


    ' An invalid Base64 string throws FormatException here, before any temporary file exists,
    ' although the working folder may already have been created.
    Dim pdfBytes As Byte() = Convert.FromBase64String(pdfBase64String)

    Dim pdfWritten As Boolean = False
    Dim outputTiffFilePath As String = Nothing
    Dim tiffBase64 As String = Nothing
    Try
      ' CreateNew throws if a file with the same random name is already present, so an existing
      ' file is never overwritten.
      Using fs As New System.IO.FileStream(pdfSourceFilePath, System.IO.FileMode.CreateNew)
        ' Set as soon as the file is opened and before writing, so a partly written file is still
        ' deleted if Write fails.
        pdfWritten = True
        fs.Write(pdfBytes, 0, pdfBytes.Length)
      End Using

      ' The returned path is kept so the Finally block can delete the produced TIFF as well.
      outputTiffFilePath = ConvertPDFToTiff(pdfSourceFilePath, pdfConvertDirectoryPath)
      Dim tiffBytes As Byte() = IO.File.ReadAllBytes(outputTiffFilePath)
      tiffBase64 = Convert.ToBase64String(tiffBytes)
    Finally
      ' Cleanup failures are swallowed so they cannot hide the result or the original exception.
      Try
        If pdfWritten Then IO.File.Delete(pdfSourceFilePath)
        If outputTiffFilePath IsNot Nothing Then IO.File.Delete(outputTiffFilePath)
      Catch ex As Exception
        ' If this fails, just proceed.
      End Try
    End Try

    ' Stays Nothing only if an exception escaped, in which case this line is not reached.
    Return tiffBase64
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WebServiceCall)>
  Public Function ConvertTifToG4(filePath As String) As String
    ' A new utility instance is made on each call; this class keeps none between calls.
    Dim utility As New IxroliaAtalasoft.IxroliaAtalasoft
    Return utility.ConvertTifToG4(filePath)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WebServiceCall)>
  Public Function GetImageEntity(imageId As Integer) As ImageEntity
    Return _imageDal.Value.GetImageEntity(imageId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WebServiceCall)>
  Public Function ChangeImageResolution(x As Integer, y As Integer, sourceImage As Atalasoft.Imaging.AtalaImage) As Atalasoft.Imaging.AtalaImage
    Dim utility As New IxroliaAtalasoft.IxroliaAtalasoft
    Return utility.ChangeImageResolution(x, y, sourceImage)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WebServiceCall)>
  Public Function ConvertPDFToTiff(sourceFilePath As String, outputFileDirectory As String) As String
    Dim utility As New IxroliaAtalasoft.IxroliaAtalasoft
    Return utility.ConvertPdfToTiff(sourceFilePath, outputFileDirectory)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Function GetImagesByDocumentId(documentId As Integer) As List(Of ImageInfo)
    Return _imageDal.Value.GetImagesByDocumentId(documentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Function GetImagesForDocuments(documentIds As List(Of Integer)) As List(Of ImageInfo)
    Return _imageDal.Value.GetImagesForDocuments(documentIds)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Sub UpdateImageFileAndPath(imageId As Integer, relativePath As String, fileName As String)
    _imageDal.Value.UpdateImageFileAndPath(imageId, relativePath, fileName)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Sub UpdateLastModifiedDateToNow(documentId As Integer, pageNumber As Integer)
    _imageDal.Value.UpdateLastModifiedDateToNow(documentId, pageNumber)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Sub UpdateLastModifiedDateToNowOnAllImagesForDocument(documentId As Integer)
    _imageDal.Value.UpdateLastModifiedDateToNowOnAllImagesForDocument(documentId)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Function GetImageEntitiesForDocument(documentId As Integer) As List(Of ImageEntity)
    Return _imageDal.Value.GetImageEntitiesForDocument(documentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Function GetImageTypeEntities() As List(Of ImageTypeEntity)
    Return _imageDal.Value.GetImageTypeEntities
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Function GetPrintImageInfosForDocument(documentId As Integer) As List(Of PrintImageInfo)
    Return _imageDal.Value.GetPrintImageInfosForDocument(documentId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Sub UpdateImage(currentImage As ImageEntity)
    _imageDal.Value.UpdateImage(currentImage)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Function GetImagesByPath(path As String) As List(Of PathCorrectionImage)
    Return _imageDal.Value.GetImagesByPath(path)
  End Function

  ''' <summary>
  ''' For each .tif or .tiff below sourceFilePath, loads per-page annotations, writes the chosen
  ''' ones to a pipe-separated log in outputFilePath, and burns the kept ones into a copy. A failure
  ''' on one file is logged to a separate file and the loop moves on.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WebServiceCall)>
  Public Sub WriteAnnotationDataToFile(sourceFilePath As String, outputFilePath As String,
                                       outputFormat As AnnotationExtractOutputFormats, Optional burnedFilePath As String = "")
    ' Subscribed for the length of the run; the outer Finally unsubscribes even when the method
    ' throws.
    AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerCancelled)().Subscribe(AddressOf BackgroundWorker_Cancelled)

    Dim sourceDir As New IO.DirectoryInfo(sourceFilePath)
    ' Both colours are fully opaque, so the comparisons below match only exact white and exact
    ' black fills.
    Dim annoFillWhite As Drawing.Color = Drawing.Color.FromArgb(255, 255, 255, 255)
    Dim annoFillBlack As Drawing.Color = Drawing.Color.FromArgb(255, 0, 0, 0)
    ' Three log names built from the current time; the main log is overwritten, while the fail and
    ' Wang logs are opened in append mode on each write.
    Dim extractLogFileName As String = $"AnnotationRedactionExtract_{Now.ToString("yyyy-MM-dd_HH-mm-ss", CultureInfo.InvariantCulture)}.txt"
    Dim extractLogFailFileName As String = $"AnnotationRedactionExtract_FailedImages_{Now.ToString("yyyy-MM-dd_HH-mm-ss", CultureInfo.InvariantCulture)}.txt"
    Dim extractLogWangTagFileName As String = $"AnnotationRedactionExtract_ImagesWithWangTags_{Now.ToString("yyyy-MM-dd_HH-mm-ss", CultureInfo.InvariantCulture)}.txt"

    Try
      Using Writer As New IO.StreamWriter(IO.Path.Combine(outputFilePath, extractLogFileName), False)
        'Write header
        Writer.WriteLine("FullImagePath|FileName|PageNum|AnnoX|AnnoY|AnnoW|AnnoH|Date|Timestamp|AnnotationType|AnnotationText|Font|Size|Style")
        ' Extension matching ignores case, so ".TIF" counts too, but the ".IXROLIA" copies this
        ' method writes are never picked up.
        Dim fileInfoFunc As Func(Of IO.FileInfo, Boolean) = Function(x) String.Equals(x.Extension, ".tif", StringComparison.OrdinalIgnoreCase) OrElse
          String.Equals(x.Extension, ".tiff", StringComparison.OrdinalIgnoreCase)
        Dim imageFiles As List(Of IO.FileInfo) = sourceDir.EnumerateFiles("*.*", IO.SearchOption.AllDirectories).Where(fileInfoFunc).ToList()

        For Each imageFile As IO.FileInfo In imageFiles
          ' Checked only between files, so a cancel lets the current file finish.
          If _annotationWriterIsCancelling Then Exit For
          Dim anViewer As AnnotateViewer = Nothing
          Try
            anViewer = New AnnotateViewer
            Dim tiffFile As New TiffFile
            Dim extractAnnotation As New Annotation
            Dim layerList As New List(Of LayerAnnotation)

            Using reader As New IO.FileStream(imageFile.FullName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
              tiffFile.Read(reader)
              Dim imageCount As Integer = tiffFile.Images.Count
              For i As Integer = 0 To imageCount - 1
                ' Looks up tag ID 700, whose data is loaded as XMP, and the Wang annotation tag
                ' for each page.
                Dim xmpID As TiffTag = tiffFile.Images(i).Tags.LookupTag(CType(700, TiffTagID))
                Dim wangID As TiffTag = tiffFile.Images(i).Tags.LookupTag(TiffTagID.WangAnnotation)

                ' XMP takes priority; Wang data is loaded only when the page has no tag 700.
                If xmpID IsNot Nothing Then
                  'Load in the xmp data
                  Dim tiffLayer As New LayerAnnotation
                  anViewer.Annotations.Layers.Add(tiffLayer)
                  anViewer.Annotations.CurrentLayer = tiffLayer
                  anViewer.Annotations.Load(xmpID.Data, tiffLayer, AnnotationDataFormat.Xmp)
                ElseIf wangID IsNot Nothing Then
                  'Load in the wang data
                  Dim tiffLayer As New LayerAnnotation
                  anViewer.Annotations.Layers.Add(tiffLayer)
                  anViewer.Annotations.CurrentLayer = tiffLayer
                  anViewer.Annotations.Load(wangID.Data, tiffLayer, AnnotationDataFormat.Wang)

                  ' One line per page carrying Wang data, so a multi-page file can be listed
                  ' several times.
                  Using LogFile As New IO.StreamWriter(IO.Path.Combine(outputFilePath, extractLogWangTagFileName), True)
                    LogFile.WriteLine($"{imageFile.FullName}")
                  End Using
                Else
                  'Write out the blank layer
                  Dim tiffLayer As New LayerAnnotation
                  ' An empty layer is still added so the layer count keeps pace with the page
                  ' count and later pages keep their index.
                  anViewer.Annotations.Layers.Add(tiffLayer)
                End If
              Next

              ' j counts layers from 1 and is written as the page number.
              Dim j As Integer = 0
              For Each anLayer As LayerAnnotation In anViewer.Annotations.Layers
                j += 1
                Dim cleanLayer As New LayerAnnotation
                For Each anItem As AnnotationUI In anLayer.Items()
                  extractAnnotation = New Annotation With {.File = imageFile}
                  ' Kept for burning: text annotations whose fill is absent or not black, and
                  ' rectangles filled exactly white.
                  If Not (anItem.GetType IsNot GetType(TextAnnotation) OrElse
                    (CType(anItem, TextAnnotation).Fill IsNot Nothing AndAlso CType(anItem, TextAnnotation).Fill.Color = annoFillBlack)) OrElse
                    (anItem.GetType Is GetType(RectangleAnnotation) AndAlso
                    CType(anItem, RectangleAnnotation).Fill IsNot Nothing AndAlso
                    CType(anItem, RectangleAnnotation).Fill.Color = annoFillWhite) Then
                    cleanLayer.Items.Add(anItem)
                  ElseIf Not ((anItem.GetType IsNot GetType(RectangleAnnotation) OrElse
                          CType(anItem, RectangleAnnotation).Fill Is Nothing) AndAlso
                    ((anItem.GetType IsNot GetType(TextAnnotation) OrElse
                    Not String.IsNullOrWhiteSpace(CType(anItem, TextAnnotation).Text)) OrElse CType(anItem, TextAnnotation).Fill.Color <> annoFillBlack)) OrElse
                    (anItem.GetType Is GetType(HotSpotAnnotation)) Then
                    ' Reached for rectangles with any other fill, text with a black fill and blank
                    ' text, and hot spots; these are logged but not burned. Other annotations,
                    ' such as black-filled text with content or unfilled rectangles, are neither
                    ' logged nor kept.
                    extractAnnotation.IsTextAnnotation = False
                    extractAnnotation.AnnotationLocation = anItem.Location
                    extractAnnotation.AnnotationSize = anItem.Size
                    ' The invariant culture keeps the date in "MM/dd/yy" whatever the machine's
                    ' regional settings.
                    extractAnnotation.CreationDate = anItem.CreationTime.Date.ToString("MM/dd/yy", DateTimeFormatInfo.InvariantInfo)
                    extractAnnotation.CreationTime = anItem.CreationTime.TimeOfDay.ToString
                    extractAnnotation.Page = j
                    Writer.WriteLine(extractAnnotation.ToString(outputFormat))
                  End If
                Next
                ' Added even when empty so that layerList(j) lines up with frame j in the burn
                ' loop.
                layerList.Add(cleanLayer)
              Next
              anViewer.Dispose()
            End Using

            ' A copy is written only when at least one page has something to burn.
            If layerList.Any(Function(layer) layer.Items.Count > 0) Then
              Dim reader As New TiffDecoder

              Using imageStream As IO.FileStream = IO.File.OpenRead(imageFile.FullName)
                Dim frameCount As Integer = reader.GetFrameCount(imageStream)
                Dim outTif As String
                If Not String.IsNullOrWhiteSpace(burnedFilePath) Then
                  ' The copy keeps the full source name plus ".IXROLIA". For example,
                  ' "scan.tif" becomes "scan.tif.IXROLIA". That extension is not matched by the
                  ' .tif/.tiff filter, so copies written beside the sources are not scanned as
                  ' images.
                  outTif = $"{burnedFilePath}\{imageFile.Name}{".IXROLIA"}"
                Else
                  outTif = $"{imageFile.FullName}{".IXROLIA"}"
                End If
                Dim counter As Integer = 0
                Dim outTifPath As String = outTif

                While (IO.File.Exists(outTifPath))
                  counter += 1
                  ' The insert goes into the unnumbered name each time and lands before the
                  ' first ".tif", ignoring case. For example, "scan.tif.IXROLIA" becomes
                  ' "scan(1).tif.IXROLIA", then "scan(2).tif.IXROLIA", until the name is
                  ' unused.
                  outTifPath = outTif.Insert(outTif.IndexOf(".TIF", StringComparison.OrdinalIgnoreCase), $"({counter})")
                End While
                ' The burn viewer works in multipage mode so that each frame gets its own image
                ' and layer before Save.
                Using annotationViewer As New AnnotateViewer() With {.MultipageAnnotateMode = True}
                  annotationViewer.Images.Clear()
                  annotationViewer.Annotations.Layers.Clear()
                  For j As Integer = 0 To frameCount - 1
                    ' Cleared every frame so that only frame j's kept layer is burned onto that
                    ' frame.
                    annotationViewer.Annotations.Layers.Clear()
                    ' Rewinds the stream before each frame is read, because the same stream was
                    ' already passed to GetFrameCount and to the earlier reads.
                    imageStream.Seek(0, IO.SeekOrigin.Begin)
                    Dim atalaImage As Atalasoft.Imaging.AtalaImage = reader.Read(imageStream, j, Nothing)
                    Dim annotationLayer As LayerAnnotation = layerList.Item(j)
                    annotationViewer.Images.Add(atalaImage)
                    annotationViewer.Image = atalaImage
                    annotationViewer.Annotations.Layers.Add(annotationLayer)
                    annotationViewer.Annotations.CurrentLayer = annotationLayer
                    ' Draws the current layer's annotations into the current image.
                    annotationViewer.Burn()
                  Next
                  ' The copy goes to the first free name found above and uses the TIFF compression
                  ' cast from 2.
                  annotationViewer.Save(outTifPath, New TiffEncoder(CType(2, TiffCompression)))
                  annotationViewer.Images.Dispose()
                End Using
              End Using
            End If
          Catch ex As Exception
            ' Records the path and message; the exception does not stop the run.
            Using LogFile As New IO.StreamWriter(IO.Path.Combine(outputFilePath, extractLogFailFileName), True)
              LogFile.WriteLine("{0}|{1}", imageFile.FullName, ex.Message)
            End Using
          Finally
            ' Published once per file in every case, including failure and a file that is skipped,
            ' so a listener can count files.
            AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerReportedProgress)().Publish(0)
            If anViewer IsNot Nothing Then anViewer.Dispose()
          End Try
        Next
      End Using
    Catch ex As Exception
      ' Errors outside the per-file handler, such as failing to create the main log, reach the
      ' caller after the Finally has run.
      Throw
    Finally
      AlbeTecModule.BrateNoEventAggregator.GetEvent(Of DataIntegrationWorkerBackgroundWorkerCancelled)().Unsubscribe(AddressOf BackgroundWorker_Cancelled)
    End Try
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
  Private Sub BackgroundWorker_Cancelled(obj As Boolean)
    ' The event's Boolean argument is ignored; any cancellation notice stops the loop before the
    ' next file.
    _annotationWriterIsCancelling = True
  End Sub

#End Region 'Public Methods

#Region " Private Methods "

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
  Private Sub _InitializeDals()
    ' The factories read _connectionString when first used, and the constructor has set it by
    ' then.
    _imageDal = New Lazy(Of ImageDal)(Function() _LoadImageDal())
    _optionsDal = New Lazy(Of OptionsDal)(Function() _LoadOptionsDal())
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
  Private Function _LoadImageDal() As ImageDal
    ' Whitespace counts as absent, so only a real connection string reaches the DAL's string
    ' constructor.
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New ImageDal
    End If

    Return New ImageDal(_connectionString)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
  Private Function _LoadOptionsDal() As OptionsDal
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New OptionsDal
    End If

    Return New OptionsDal(_connectionString)
  End Function

#End Region ' Private Methods

End Class
