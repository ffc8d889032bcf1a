' Provides the eRecording business layer. Most public methods pass straight through to a lazily
' created ERecordingDal, while the delete and save methods first build a list of ValidationItem
' objects and write to the database only when that list is empty. The largest path is the G2G
' batch run. It walks submission subfolders named instrument_vendor, converts and archives their
' PDFs, then builds a PRIA REQUEST_GROUP for each TIFF through the _Create* chain and submits it
' with a plugin service client, logging problems to a dated file in the response folder. Building
' a request also advances the stored next_G2G_package_number option, so the batch loop re-reads
' that option before every image. Other helpers round-trip embedded PDF images to TIFF through a
' working directory on disk and prune old files from the archive and response folders.
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Text
Imports System.Drawing
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Pria
Imports BrateNo.DataAccess.DAL
Imports System.IO
Imports System.Xml.Linq

Public Class ERecordingProcessor

#Region " Private Members "

    ''' <summary>
    ''' Both DAL fields are Lazy, so a processor that only calls methods needing one DAL never
    ''' constructs the other; _InitializeDals sets the factories from either constructor.
    ''' </summary>
    Private _eRecordingDal As Lazy(Of ERecordingDal)
    Private _optionsDal As Lazy(Of OptionsDal)
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used. The loaders then fall back to each
    ''' DAL's own parameterless constructor, but the batch submission and the request builders pass
    ''' this value directly to the DAL instances they create.
    ''' </summary>
    Private ReadOnly _connectionString As String

#End Region

#Region " Constructors / Destructor / Initialization "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Public Sub New()

        ' Every constructor must run this; without it the Lazy fields stay Nothing and the first
        ' .Value access throws a NullReferenceException.
        Call _InitializeDals()

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Public Sub New(connectionString As String)

        _connectionString = connectionString
        Call _InitializeDals()

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Sub _InitializeDals()

        ' The lambdas read _connectionString only when first evaluated, so the value the
        ' constructor assigns is already in place before any DAL is built.
        _eRecordingDal = New Lazy(Of ERecordingDal)(Function() _LoadERecordingDal())
        _optionsDal = New Lazy(Of OptionsDal)(Function() _LoadoptionsDal())

    End Sub

#End Region

#Region " Dal Loader Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _LoadERecordingDal() As ERecordingDal

        ' A whitespace-only string counts as absent, so " " selects the parameterless DAL rather
        ' than being passed on as a connection string.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ERecordingDal()
        Else
            Return New ERecordingDal(_connectionString)
        End If

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _LoadOptionsDal() As OptionsDal

        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New OptionsDal
        Else
            Return New OptionsDal(_connectionString)
        End If

    End Function

#End Region

#Region " Cleanup Methods "

    ''' <summary>
    ''' Deletes files older than daysToKeepFiles in rootDirectory, then recurses into each
    ''' subdirectory, so every level's files are handled before its children. Directories themselves
    ''' are left in place even when emptied.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Private Sub _RecurseAndCleanupG2GDirectory(rootDirectory As String, daysToKeepFiles As Integer)
        Dim rootInfo As New DirectoryInfo(rootDirectory)

        For Each fileInfo In rootInfo.GetFiles()
            Dim lastWrite As DateTime = fileInfo.LastWriteTime
            ' DateDiff with DateInterval.Day counts calendar-day boundaries crossed, not whole
            ' 24-hour spans: a file written at 23:00 is already 1 day old at 01:00 the next
            ' morning. The comparison below is strictly greater, so with daysToKeepFiles = 30 a
            ' file is removed once its age reaches 31.
            Dim fileAge As Integer = CInt(DateDiff(DateInterval.Day, lastWrite, Now))

            If fileAge > daysToKeepFiles Then
                ' A file that cannot be deleted is skipped without a message, so one failure does
                ' not stop the sweep of the remaining files and subdirectories.
                Try
                    fileInfo.Delete()
                Catch ex As Exception
                End Try
            End If
        Next

        For Each subDirectory In rootInfo.GetDirectories()
            _RecurseAndCleanupG2GDirectory(subDirectory.FullName, daysToKeepFiles)
        Next
    End Sub

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Adds a new rejection for a package.
    ''' </summary>
    ''' <param name="ePackageRejectionEntity">Package rejection information.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Sub AddEPackageRejection(ePackageRejectionEntity As EPackageRejectionEntity)
        _eRecordingDal.Value.AddEPackageRejection(ePackageRejectionEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Public Sub CleanupG2GERecordingArchiveFiles(daysToKeepFiles As Integer, archiveFolder As String, responseFolder As String)
        ' Each folder is optional, and a missing one is skipped. With daysToKeepFiles = 0, every
        ' file at least one day boundary old is deleted; with -1, even files written today (age 0)
        ' are deleted.
        If Directory.Exists(archiveFolder) Then
            _RecurseAndCleanupG2GDirectory(archiveFolder, daysToKeepFiles)
        End If
        If Directory.Exists(responseFolder) Then
            _RecurseAndCleanupG2GDirectory(responseFolder, daysToKeepFiles)
        End If
    End Sub

    ''' <summary>
    ''' Rewrites every DOCUMENT element under embeddedFileNode in place. Its text is read as base64
    ''' PDF bytes, written to a temporary PDF, converted to a TIFF on disk, and replaced by the
    ''' base64 of that TIFF.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Public Sub ConvertPDFPriaImagesToTIffPriaImages(ByRef embeddedFileNode As XElement)

        Dim documentNodes = From document In embeddedFileNode.Descendants("DOCUMENT") Select document

        ' Convert PDF base
        Dim options = _optionsDal.Value.GetOptionValue(New OptionCriteria("resource_path"))
        ' This is the same resource_path working folder that the batch submission uses for its PDF
        ' conversions.
        Dim workingDirectory = Path.Combine(options, "Images", "pdfconvert_working")
        Dim workingPdf As String
        Dim workingTiff As String
        Dim workingPdfFull As String
        Dim workingTiffFull As String
        Dim rand As New Random

        If Not Directory.Exists(workingDirectory) Then
            Call Directory.CreateDirectory(workingDirectory)
        End If

        ' NOTE: Opening the FileStream regularly results in an OutOfMemory exception
        '       especially on larger 11x17 images so we save this byte array as a PDF
        '       file and convert it to a TIFF file on disk. Then, we convert the TIFF
        '       back to a base 64 string and embed it in the XML data
        Dim randomNumber As String

        For Each document In documentNodes

            ' Random.Next excludes its upper bound, so names run from pdftemp_1 to pdftemp_999999.
            ' The PDF and TIFF of one document share the number, which makes the converter's
            ' output path predictable.
            randomNumber = rand.Next(1, 1000000).ToString()
            workingPdf = String.Format("pdftemp_{0}.pdf", randomNumber)
            workingTiff = String.Format("pdftemp_{0}.tif", randomNumber)
            workingPdfFull = Path.Combine(workingDirectory, workingPdf)
            workingTiffFull = Path.Combine(workingDirectory, workingTiff)
            ' Throws FormatException if the DOCUMENT text is not valid base64, leaving the
            ' documents before it already converted.
            Dim rawBytes = Convert.FromBase64String(document.Value)

            ' FileMode.CreateNew throws an IOException if a file of that name already exists,
            ' rather than overwriting it.
            Using fs As New IO.FileStream(workingPdfFull, FileMode.CreateNew)

                fs.Write(rawBytes, 0, rawBytes.Length)

            End Using

            ' The converter writes the TIFF beside the PDF under the PDF's name, which is workingTiffFull.
            Call New IxroliaAtalasoft.IxroliaAtalasoft().ConvertPdfToTiff(workingPdfFull, workingDirectory)

            ' Image.FromFile keeps the TIFF file locked until the image is disposed, which is why
            ' bm.Dispose runs before File.Delete below.
            Dim bm = Image.FromFile(workingTiffFull)
            Dim bytes As Byte()

            Using ms As New MemoryStream()

                ' The embedded bytes are whatever System.Drawing writes for the loaded image, not
                ' the converter's file bytes as they lie on disk.
                bm.Save(ms, System.Drawing.Imaging.ImageFormat.Tiff)
                bytes = ms.ToArray()

            End Using

            bm.Dispose()

            ' Replacing the text keeps the DOCUMENT element and its attributes, so the caller's
            ' tree shows the change without any reassignment.
            document.Value = Convert.ToBase64String(bytes)

            ' Both working files are deleted once the base64 is captured; this runs only when
            ' every earlier step in the iteration succeeded.
            File.Delete(workingPdfFull)
            File.Delete(workingTiffFull)

        Next

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Sub DeleteERejection(eRejectionId As Integer)
        _eRecordingDal.Value.DeleteERejection(eRejectionId)
    End Sub

    ''' <summary>
    ''' A reason still referenced by an ePackage gets one validation item and is not deleted.
    ''' CanDisable is True on every return, so the caller can still offer to make the reason
    ''' inactive. An id of 0 skips the usage lookup and goes straight to the DAL delete.
    ''' </summary>
    Public Function DeleteERejectionReason(eRejectionReasonId As Integer) As DeleteModelThatCanBeMadeInactiveResult
        Dim deleteResult As New DeleteModelThatCanBeMadeInactiveResult
        deleteResult.ValidationItems = New List(Of ValidationItem)
        deleteResult.CanDisable = True

        Dim isUsedOnDocument As Boolean = False

        If eRejectionReasonId <> 0 Then
            isUsedOnDocument = _eRecordingDal.Value.IsERejectionReasonUsedOnEPackage(eRejectionReasonId)
        End If

        If isUsedOnDocument Then
            deleteResult.ValidationItems.Add(New ValidationItem("This eRejection reason is used in one or more ePackages and cannot be deleted.", ErrorSeverity.Normal))
        End If

        If Not deleteResult.ValidationItems.Any() Then
            _eRecordingDal.Value.DeleteERejectionReason(eRejectionReasonId)
        End If

        Return deleteResult
    End Function

    Public Function DeleteEVendor(eVendorID As Integer) As List(Of ValidationItem)
        ' Unlike DeleteERejectionReason, there is no zero-id shortcut: the usage check runs for
        ' every id, and the delete runs only when no package uses the vendor.
        Dim isUsedOnDocument As Boolean = _eRecordingDal.Value.IsVendorUsedInAnyPackages(eVendorID)
        Dim validationItems As New List(Of ValidationItem)

        If isUsedOnDocument Then
            validationItems.Add(New ValidationItem("This eVendor has been used in one or more ePackages and cannot be deleted.", ErrorSeverity.Normal))
        End If

        If Not validationItems.Any() Then
            _eRecordingDal.Value.DeleteEVendor(eVendorID)
        End If

        Return validationItems
    End Function

    Public Function GetBookRollWarnings(instrumentIds As List(Of ERecordingBookRollCriteria)) As List(Of BookTypeMaxPageWarning)
        Return _eRecordingDal.Value.GetBookRollWarnings(instrumentIds)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Public Function GetERejectionsForDocument(ePackageId As Integer, documentSequence As Integer?) As List(Of ERecordingDocumentRejectionReason)
        Return _eRecordingDal.Value.GetERejectionsForDocument(ePackageId, documentSequence)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Public Function GetERejectionReasons(criteria As ERejectionReasonCriteria) As List(Of ERejectionReason)
        Return _eRecordingDal.Value.GetERejectionReasons(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Public Function GetERejectionReasonsForCheckList() As List(Of ERejectionReasonForChecklist)
        ' Passes an empty criteria object, then projects each ERejectionReason to the checklist
        ' shape in the DAL's order, copying only Reason, ERejectionReasonId and SortOrder.
        Dim erejectionReasons = _eRecordingDal.Value.GetERejectionReasons(New ERejectionReasonCriteria())

        Dim altReason = From erc In erejectionReasons
                        Select New ERejectionReasonForChecklist() With {
                            .Reason = erc.Reason,
                            .ERejectionReasonId = erc.ERejectionReasonId,
                            .SortOrder = erc.SortOrder
                        }

        Return altReason.ToList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Public Function GetEVendorFromCode(vendorCode As String) As EVendorEntity
        Return _eRecordingDal.Value.GetEVendorByCode(vendorCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Public Function GetEVendorList() As List(Of POCO.EVendor)
        Return _eRecordingDal.Value.GetEVendorList()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Public Function GetEVendorName(vendorCode As String) As String
        Return _eRecordingDal.Value.GetEVendorName(vendorCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function GetRejectedByUser(ePackageId As Integer) As String
        Return _eRecordingDal.Value.GetRejectedByUser(ePackageId)
    End Function

    ''' <summary>
    ''' Builds a combo list whose first item is a blank value/text pair. One item follows per
    ''' EVendors member, with the member name as the value and its EnumHelpers description as the
    ''' display text. Enum.GetValues yields members ordered by underlying value, not by declaration
    ''' order.
    ''' </summary>
    Public Function GetStandardEVendorList() As List(Of POCO.Lookups.StringValueComboBoxItem)
        Dim retList As New List(Of POCO.Lookups.StringValueComboBoxItem)
        Dim emptyOption As New POCO.Lookups.StringValueComboBoxItem(String.Empty, String.Empty)
        retList.Add(emptyOption)

        For Each e In [Enum].GetValues(GetType(EVendors))
            Dim v As EVendors = e
            Dim cboValue As New POCO.Lookups.StringValueComboBoxItem(v.ToString(), EnumHelpers.GetEnumDescription(v))
            retList.Add(cboValue)
        Next

        Return retList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function GetUserAddedPagesForDocument(packageNumber As String, documentSequence As Integer, imageType As eRecordingImageTypes,
                                                 eVendorID As Integer) As String
        Return _eRecordingDal.Value.GetUserAddedPagesForDocument(packageNumber, documentSequence, imageType, eVendorID)
    End Function

    Public Function GetRejectionCount(ByVal priorPackageNumber As String) As Integer

        ' A Visual Basic = comparison treats Nothing as equal to "", so both a null and an empty
        ' number end the chain with 0.
        Dim count As Integer = If(priorPackageNumber = "", 0, 1)

        If count > 0 Then

            ' Recursive: each non-empty number adds 1, and the DAL supplies the number before it.
            ' Example: "P3" whose prior is "P2", whose prior is "", gives 1 + 1 + 0 = 2. The
            ' recursion depth equals the chain length.
            count += GetRejectionCount(_eRecordingDal.Value.GetPriorRejection(priorPackageNumber))

        End If

        Return count

    End Function

    ''' <summary>
    ''' Walks the same kind of chain iteratively. It starts from priorPackageNumber itself, adds
    ''' each PriorPackage the DAL returns, and follows its PriorPackageNumber until that number is
    ''' empty or Nothing, or until the lookup returns Nothing. The list runs from the given package
    ''' back to the oldest; empty input gives an empty list.
    ''' </summary>
    Public Function GetPriorPackageListing(priorPackageNumber As String) As List(Of PriorPackage)

        Dim currentPackageNumber As String = priorPackageNumber
        Dim returnList As New List(Of PriorPackage)

        While currentPackageNumber <> ""

            Dim currentPackage As PriorPackage = _eRecordingDal.Value.GetPriorPackageListing(currentPackageNumber)

            If currentPackage Is Nothing Then
                currentPackageNumber = ""
            Else
                returnList.Add(currentPackage)
                currentPackageNumber = currentPackage.PriorPackageNumber
            End If
        End While

        Return returnList

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function IsPackageNumberUsed(packageNumber As String) As Boolean
        Return _eRecordingDal.Value.IsPackageNumberUsed(packageNumber)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function IsEVendorCodeValid(vendorCode As String) As Boolean
        Return _eRecordingDal.Value.IsEVendorCodeValid(vendorCode)
    End Function

    ''' <summary>
    ''' Runs one batch over SubmissionFolder. Each subfolder is one instrument/vendor pair: its PDFs
    ''' are converted and archived, then each of its TIFFs is submitted as one package and archived.
    ''' Only PDF conversion errors are returned; every other problem is written to that subfolder's
    ''' log file under ResponseFolder.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Public Function ProcessG2GERecordingPackages(args As SubmitG2GPriaPackageArgs) As String
        Dim submissionDirectory As New DirectoryInfo(args.SubmissionFolder.Replace("/", "//"))
        ' One client is shared across every folder and image, and it is replaced below whenever a
        ' failed call has aborted it.
        Dim client As New ERecordingPluginClient(args.Binding, args.EndpointAddress)
        Dim sb As New StringBuilder
        ' Only PDFs go through the conversion pass. The match is case-insensitive because the
        ' extension is lower-cased before the comparison.
        Dim validFileExtensions = {".pdf"}

        'Get all of the sub directories--those will be the new instruments to send 
        Dim resultPackageName As String
        Dim atalasoftConverter As New IxroliaAtalasoft.IxroliaAtalasoft
        Dim archiveFolder As String
        Dim errorText As StringBuilder = New StringBuilder()

        Try
        Dim di = submissionDirectory.GetDirectories()

        ' Folders are processed oldest first by creation time, so earlier submissions are sent
        ' before later ones.
        For Each d In di.OrderBy(Function(item) item.CreationTime)
            'Get the directory name--this will include the instrument code and eVendor Code
            'Write all of the Log information to the following file: ..processingFolder\[Date (yyyyMMdd)]_Errors.txt
            Dim logWritePath As String = String.Format("{0}_Errors.txt", Now.ToString("yyyyMMdd"))
            ' Each instrument folder gets a matching folder under ResponseFolder to hold its log.
            ' It is created below even when the codes are invalid, so the invalid-code message has
            ' a place to be written.
            Dim processingFolder As String = System.IO.Path.Combine(args.ResponseFolder.Replace("/", "//"), d.Name)

            Call _WriteEventLogEntry("G2G eRecording Plugin", $"Began processing folder {d.FullName}", EventLogEntryType.Information)

            ' The folder name must be exactly instrument_vendor: "DEED_ABC" gives instrument DEED
            ' and vendor ABC. "DEED" or "DEED_ABC_2" has a part count other than two and is
            ' skipped without a log entry.
            Dim folderNameArray = d.Name.Split("_"c)
            If folderNameArray.Length <> 2 Then
                Continue For
            End If

            Dim instrumentCode = folderNameArray(0)
            Dim eVendorCode = folderNameArray(1)

            ' "_ABC" splits into two parts but has an empty instrument code, so it is also skipped
            ' without a log entry.
            If String.IsNullOrWhiteSpace(instrumentCode) OrElse String.IsNullOrWhiteSpace(eVendorCode) Then
                Continue For
            End If

            ' Fresh DAL instances are created per folder from _connectionString directly, not
            ' through the lazy loaders.
            Dim instrumentDal As New InstrumentDal(_connectionString)
            Dim eRecordingDal As New ERecordingDal(_connectionString)
            Dim isInstrumentCodeValid = instrumentDal.IsInstrumentCodeValidERecordingInstrument(instrumentCode)
            Dim isEVendorValid = eRecordingDal.IsEVendorCodeValid(eVendorCode)

            Dim priaResponse As RESPONSE_GROUP = Nothing

            If Not Directory.Exists(processingFolder) Then
                Directory.CreateDirectory(processingFolder)
            End If

            If isInstrumentCodeValid AndAlso isEVendorValid Then
                'Start reading through the directory listing for each instrument
                Dim package As String
                Dim tifName As String
                Dim optionsDal As New OptionsDal(_connectionString)
                ' Read here only to check that it is numeric. A missing or non-numeric value
                ' writes one log line and skips the whole folder, leaving its files where they
                ' are.
                Dim uniquePackageNumber As String = optionsDal.GetOptionValue(New BrateNo.Common.Criteria.OptionCriteria("next_G2G_package_number"))
                Dim counter As Integer

                If Not IsNumeric(uniquePackageNumber) Then
                    sb.Clear()
                    sb.AppendLine($"{Now.ToString("hh:mm:ss")}: next_G2G_package_number option not set. Please update MelriBex to at least 2018.1.")
                    File.AppendAllText(Path.Combine(processingFolder, logWritePath), sb.ToString())
                    Continue For
                End If

                Dim pdfList = d.EnumerateFiles().Where(Function(fileItem) validFileExtensions.Contains(fileItem.Extension.ToLower())).ToList()

                ' counter is set once per folder, not per PDF, so collision suffixes keep rising
                ' across all of the folder's PDFs.
                counter = 1
                Dim options As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("resource_path"))
                Dim workingDirectory As String = System.IO.Path.Combine(options, "Images", "pdfconvert_working")
                'We need a temp folder to convert image types from unsupported to supported formats
                If Not Directory.Exists(workingDirectory) Then
                    Directory.CreateDirectory(workingDirectory)
                End If

                For Each pdfFile In pdfList
                    package = pdfFile.Name
                    archiveFolder = Path.Combine(args.ArchiveFolder, d.Name)

                    Try
                        ' A failed conversion is logged and added to the returned text, but the
                        ' PDF is still moved to the archive below, so it is not retried on the
                        ' next run.
                        resultPackageName = atalasoftConverter.ConvertPdfToTiff(pdfFile.FullName, workingDirectory)
                    Catch ex As Exception
                        Dim errorMessage = String.Format("Exception occurred converting {0} from .pdf to .tiff.", pdfFile.FullName)

                        errorText.AppendLine(errorMessage)

                        sb.Clear()
                        sb.AppendLine(String.Format(errorMessage))
                        sb.AppendLine()
                        File.AppendAllText(Path.Combine(processingFolder, logWritePath), sb.ToString)
                    End Try

                    If Not Directory.Exists(archiveFolder) Then
                        Directory.CreateDirectory(archiveFolder)
                    End If

                    ' Avoids overwriting an archived file of the same name: if deed.pdf exists it
                    ' becomes deed_1.pdf, then deed_2.pdf, and so on. Replace removes every
                    ' occurrence of the extension text in the name, not only the trailing one.
                    While File.Exists(Path.Combine(archiveFolder, package))
                        package = String.Format("{0}_{1}{2}", pdfFile.Name.Replace(pdfFile.Extension, String.Empty), counter, pdfFile.Extension)
                        counter += 1
                    End While

                    File.Move(pdfFile.FullName, Path.Combine(archiveFolder, package))

                Next

                ' "*.tif*" matches both .tif and .tiff, and images are taken oldest first by
                ' creation time.
                For Each imageFile As FileInfo In d.GetFiles("*.tif*").OrderBy(Function(item) item.CreationTime)
                    'Have to use the new craziness from Atalasoft to convert our TIFs to the proper pseudo-bitonal, G4-compressed
                    'archaic existing TIF format. Unless our system can natively read and convert standards-based TIFFs, this is
                    'what we have to do to adhere to the eRecording G2G plugin requirements...

                    tifName = imageFile.Name
                    archiveFolder = Path.Combine(args.ArchiveFolder, d.Name)
                    ' Unlike the PDF counter, the TIFF suffix restarts at 1 for each image.
                    Dim suffix As Integer = 1
                    ' Re-read before every image because building the request stores the
                    ' incremented number; without this, every image in the folder would reuse the
                    ' first number.
                    uniquePackageNumber = optionsDal.GetOptionValue(New OptionCriteria("next_G2G_package_number"))

                    ' Runs against the file at its current path, before the request builder reads
                    ' its bytes.
                    atalasoftConverter.CheckAndConvertTifs(imageFile, archiveFolder)

                    While File.Exists(Path.Combine(archiveFolder, tifName))
                        tifName = String.Format("{0}_{1}{2}", imageFile.Name.Replace(imageFile.Extension, String.Empty), suffix, imageFile.Extension)
                        suffix += 1
                    End While

                    ' The catch blocks below Abort the client, which leaves it Closed, so a new
                    ' client is made for the next image.
                    If client.State = CommunicationState.Closed OrElse client.State = CommunicationState.Faulted Then
                        ' Try reopening closed channel
                        client = New ERecordingPluginClient(args.Binding, args.EndpointAddress)
                    End If

                    sb.Clear()

                    Call _WriteEventLogEntry("G2G eRecording Plugin", $"Began processing file {imageFile.FullName}", EventLogEntryType.Information)

                    ' Codes are upper-cased for the request only; the vendor id lookup below uses
                    ' eVendorCode as found in the folder name. Building the request consumes a
                    ' package number even if the submission then fails.
                    Dim reqGroup As REQUEST_GROUP = _CreateRequestGroup(instrumentCode.ToUpper(), eVendorCode.ToUpper(), imageFile, uniquePackageNumber)
                    Dim requestXml As String = reqGroup.ToXml()

                    ' Reset so that the previous image's response cannot be mistaken for this
                    ' one's.
                    priaResponse = Nothing

                    Try
                        Dim responseGroupXml = client.SubmitPackage(requestXml, "G2G", "YOUR_SERVICE_PASSWORD")
                        priaResponse = responseGroupXml.FromXml(Of RESPONSE_GROUP)()

                    Catch commException As CommunicationException

                        ' Each failure path aborts the channel and writes to the log. priaResponse
                        ' stays Nothing, so the no-response message below is logged as well.
                        ' CommunicationException and TimeoutException are caught before the
                        ' general Exception so that each gets its own wording.
                        client.Abort()

                        sb.AppendLine(String.Format("{0} - {1}: There was a communication exception processing this image. Exception Details: {2}", Now.ToString("hh:mm:ss"),
                                                    tifName, commException.ToString()))
                        sb.AppendLine()
                        File.AppendAllText(Path.Combine(processingFolder, logWritePath), sb.ToString())

                    Catch timeoutException As TimeoutException
                        client.Abort()

                        sb.AppendLine(String.Format("{0} - {1}: There was a timeout exception processing this image. Exception Details: {2}", Now.ToString("hh:mm:ss"),
                                                    tifName, timeoutException.ToString()))
                        sb.AppendLine()
                        File.AppendAllText(Path.Combine(processingFolder, logWritePath), sb.ToString())

                    Catch ex As Exception
                        client.Abort()

                        sb.AppendLine(String.Format("{0} - {1}:  There was an exception processing this image. Exception Details: {2}", Now.ToString("hh:mm:ss"),
                                                    tifName, ex.ToString()))
                        sb.AppendLine()
                        File.AppendAllText(Path.Combine(processingFolder, logWritePath), sb.ToString())

                    End Try

                    If Not Directory.Exists(archiveFolder) Then
                        Directory.CreateDirectory(archiveFolder)
                    End If

                    ' The image is moved to the archive whatever the outcome, so it is not
                    ' submitted again on the next run. This must come after the request is built,
                    ' because the builder reads the file from its original path.
                    File.Move(imageFile.FullName, Path.Combine(archiveFolder, tifName))

                    If priaResponse IsNot Nothing Then
                        ' Counts as success when RECORDING_ERROR is Nothing or empty, or when its
                        ' first entry has a blank description; otherwise the first description is
                        ' logged as the rejection reason. OrElse short-circuits, so the second
                        ' test runs only when the list exists and has items.
                        If Not (priaResponse.STATUS.RECORDING_ERROR IsNot Nothing AndAlso priaResponse.STATUS.RECORDING_ERROR.Any()) OrElse
                           (priaResponse.STATUS.RECORDING_ERROR.Any() AndAlso String.IsNullOrWhiteSpace(priaResponse.STATUS.RECORDING_ERROR(0)._Description)) Then

                            Dim eVendorId = _eRecordingDal.Value.GetEVendorID(eVendorCode)

                            ' Records the package identifier returned by the service against the
                            ' vendor id and the archived TIFF name, which may carry a numeric
                            ' suffix.
                            _eRecordingDal.Value.UpdateG2GFields(priaResponse.RESPONSE.RESPONSE_DATA.PRIA_RESPONSE.PACKAGE._Identifier, eVendorId, tifName)
                        Else
                            sb.AppendLine(String.Format("{0} - {1}: The eRecording service auto-rejected this file for the following reason: {2}",
                                                     Now.ToString("hh:mm:ss"), tifName, priaResponse.STATUS.RECORDING_ERROR(0)._Description))

                            File.AppendAllText(Path.Combine(processingFolder, logWritePath), sb.ToString())
                        End If
                    Else
                        sb.AppendLine(String.Format("{0} - {1}: There was an error processing this file. No response returned from the eRecording Service.",
                                                     Now.ToString("hh:mm:ss"), tifName))
                        File.AppendAllText(Path.Combine(processingFolder, logWritePath), sb.ToString())
                    End If
                Next
            Else
                'Log that the instrumentation code was not valid
                sb.Clear()
                ' When both codes fail, both problems go into one log entry.
                If Not isInstrumentCodeValid Then
                    sb.AppendLine($"{Now.ToString("hh:mm:ss")} - Instrument ({instrumentCode}) does not exist or is not setup for eRecording.")
                    sb.AppendLine()
                End If

                If Not isEVendorValid Then
                    sb.AppendLine($"{Now.ToString("hh:mm:ss")} - eVendor ({eVendorCode}) does not exist.")
                    sb.AppendLine()
                End If

                File.AppendAllText(Path.Combine(processingFolder, logWritePath), sb.ToString())
            End If
        Next

        ' A normal exit closes the client gracefully. If an exception escapes the folder loop, the
        ' Finally aborts whichever client instance is current at that point.
        client.Close()
        Finally
            If client.State <> CommunicationState.Closed Then
                client.Abort()
            End If
        End Try

        ' Holds only PDF conversion failures; submission errors and rejections appear only in the
        ' log files.
        Return errorText.ToString()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Sub RemovePackageImages(ePackageNumber As String, ignoreNewPackages As Boolean)
        _eRecordingDal.Value.RemovePackageImages(ePackageNumber, ignoreNewPackages)
    End Sub

    ''' <summary>
    ''' Validation is optional; with doValidation False the reason is written directly. An id of 0
    ''' means a new record and is inserted, while any other id updates the existing record.
    ''' </summary>
    Public Function SaveERejectionReason(reason As ERejectionReason, doValidation As Boolean) As List(Of ValidationItem)
        Dim validationItems As New List(Of ValidationItem)

        If doValidation Then
            validationItems = _ValidateERejectionReason(reason)
        End If

        If Not validationItems.Any Then
            If reason.ERejectionReasonId = 0 Then
                _eRecordingDal.Value.AddERejectionReason(reason)
            Else
                _eRecordingDal.Value.UpdateERejectionReason(reason)
            End If
        End If

        Return validationItems
    End Function

    ''' <summary>
    ''' Follows the same pattern as SaveERejectionReason: optional validation, then an insert when
    ''' EVendorID is 0 and an update otherwise, only if no validation item was produced.
    ''' </summary>
    Public Function SaveEVendor(eVendorEntity As EVendor, doValidation As Boolean) As List(Of ValidationItem)
        Dim validationItems As New List(Of ValidationItem)

        If doValidation Then
            validationItems = _ValidateEVendor(eVendorEntity)
        End If

        If Not validationItems.Any Then
            If eVendorEntity.EVendorID = 0 Then
                _eRecordingDal.Value.AddEVendor(eVendorEntity)
            Else
                _eRecordingDal.Value.UpdateEVendor(eVendorEntity)
            End If
        End If

        Return validationItems
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function GetDocumentId(packageId As Integer, sequence As Integer) As Integer
        Return _eRecordingDal.Value.GetDocumentId(packageId, sequence)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function GetStartingQueueForPackage(packageId As Integer) As Integer
        Return _eRecordingDal.Value.GetStartingQueueForPackage(packageId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function GetPackageId(packageNumber As String, vendorCode As String) As Integer
        Return _eRecordingDal.Value.GetPackageId(packageNumber, vendorCode)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function GetDocumentAnnotationData(ePackageId As Integer, documentSequence As Integer, pageNumber As Integer, isHelper As Boolean) As EPackageAnnotationEntity
        Return _eRecordingDal.Value.GetDocumentAnnotationData(ePackageId, documentSequence, pageNumber, isHelper)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function GetPendingTaskCount(workflowTaskId As Integer) As Integer
        Return _eRecordingDal.Value.GetPendingTaskCount(workflowTaskId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Function GetTempERecordingDocumentField(ePackageId As Integer, sequence As Integer, fieldType As ERecordingDocTempFieldTypes) _
        As TemporaryERecordingDocumentFieldEntity
        Return _eRecordingDal.Value.GetTempERecordingDocumentField(ePackageId, sequence, fieldType)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Sub MarkUsingRedesign(ePackageId As Integer, useRedesign As Boolean)
        _eRecordingDal.Value.MarkUsingRedesign(ePackageId, useRedesign)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Sub RemoveEPackageAnnotationRecordsForPackage(ePackageId As Integer)
        _eRecordingDal.Value.RemoveEPackageAnnotationRecordsForPackage(ePackageId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Sub RemoveEPackageAnnotationRecord(ePackageId As Integer, documentSequence As Integer, pageNumber As Integer, isHelper As Boolean)
        _eRecordingDal.Value.RemoveEPackageAnnotationRecord(ePackageId, documentSequence, pageNumber, isHelper)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Sub SaveTemporaryERecordingDocumentField(tempField As TemporaryERecordingDocumentFieldEntity)
        _eRecordingDal.Value.SaveTemporaryERecordingDocumentField(tempField)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegateOnly)>
    Public Sub UpdatePackageStatus(ePackageID As Integer, statusId As Integer)
        _eRecordingDal.Value.UpdatePackageStatus(ePackageID, statusId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Public Sub WriteG2GImagesToResponseFolder(images As List(Of ImageInfo), resourcePath As String, responseFolder As String, instrumentCode As String, vendorCode As String)
        ' Copies each existing image from resourcePath\images\RelativePath\Filename into
        ' responseFolder\instrument_vendor, the same naming that ProcessG2GERecordingPackages
        ' splits. Missing source files are skipped, and the folder is created only when there is
        ' something to copy. File.Copy without overwrite throws if the target name already exists.
        For Each imageItem In images
            Dim sourceFile = Path.Combine(resourcePath, "images", imageItem.RelativePath, imageItem.Filename)
            Dim targetFolder = Path.Combine(responseFolder, $"{instrumentCode}_{vendorCode}")

            If File.Exists(sourceFile) Then
                If Not Directory.Exists(targetFolder) Then
                    Directory.CreateDirectory(targetFolder)
                End If

                File.Copy(sourceFile, Path.Combine(targetFolder, imageItem.Filename))
            End If
        Next
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Public Sub SaveAnnotationData(ePackageAnnotationEntity As EPackageAnnotationEntity)
        _eRecordingDal.Value.SaveAnnotationData(ePackageAnnotationEntity)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Public Sub ShiftAnnotationPagesDownForPackageDocument(ePackageId As Integer, documentSequence As Integer, isHelperDocument As Boolean)
        _eRecordingDal.Value.ShiftAnnotationPagesDownForPackageDocument(ePackageId, documentSequence, isHelperDocument)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Public Sub ShiftAnnotationPagesUpForPackageDocument(ePackageId As Integer, documentSequence As Integer, isHelperDocument As Boolean)
        _eRecordingDal.Value.ShiftAnnotationPagesUpForPackageDocument(ePackageId, documentSequence, isHelperDocument)
    End Sub

#End Region

#Region " Private Methods "

#Region " Pria Request Group Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateRequestGroup(instrumentCode As String, vendorCode As String, imageFile As FileInfo,
                                         nextPackageNumber As String) As REQUEST_GROUP
        ' Assembles the whole request tree. Through _CreateRequest and _CreatePackage, it also
        ' persists the incremented package number as a side effect.
        Dim rg As New REQUEST_GROUP
        rg.PRIAVersionIdentifier = "2.4.1"
        rg.REQUESTING_PARTY = _CreateRequestingParty(vendorCode)
        rg.RECEIVING_PARTY = _CreateReceivingParty()
        rg.SUBMITTING_PARTY = _CreateSubmittingParty(vendorCode)
        rg.REQUEST = _CreateRequest(instrumentCode, imageFile, nextPackageNumber)

        Return rg
    End Function

#Region " Request / Package / Document Methods "

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateRequest(instrumentCode As String, imageFile As FileInfo, nextPackageNumber As String) As REQUEST_GROUPREQUEST
        Dim r As New REQUEST_GROUPREQUEST
        r.InternalAccountIdentifier = String.Empty
        ' Local time in a fixed pattern: the T between date and time is copied literally, and HH
        ' gives 24-hour hours.
        r.RequestDateTime = Now.ToString("yyyy-MM-ddTHH:mm:ss")
        r.PRIA_REQUEST = _CreatePriaRequest(instrumentCode, imageFile, nextPackageNumber)
        Return r
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreatePriaRequest(instrumentCode As String, imageFile As FileInfo, nextPackageNumber As String) As REQUEST_GROUPREQUESTPRIA_REQUEST
        Dim p As New REQUEST_GROUPREQUESTPRIA_REQUEST
        p.PACKAGE = _CreatePackage(instrumentCode, imageFile, nextPackageNumber)
        Return p
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreatePackage(instrumentCode As String, imageFile As FileInfo,
                                    nextPackageNumber As String) As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGE
        Dim p As New REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGE
        Dim optionsDal As New OptionsDal(_connectionString)

        p._Comment = String.Empty

        ' The identifier is the prefix plus the number as given: "000041" yields "G2G-000041".
        p._Identifier = String.Format("{0}{1}", "G2G-", nextPackageNumber)

        '' Increase option next_G2G_Package_Number by 1
        Dim numericPackageNumber = CLng(nextPackageNumber)
        ' D6 pads to at least six digits, so "000041" parses to 41 and is stored back as "000042".
        ' 999999 becomes "1000000", because D6 never truncates. CLng throws on a non-numeric
        ' value, which the caller's IsNumeric check guards against.
        nextPackageNumber = (numericPackageNumber + 1).ToString("D6")

        ' Written before the request is sent, so the number is consumed even when the submission
        ' fails.
        optionsDal.SetOption(New OptionCriteria("next_G2G_package_number") With {.OptionValue = nextPackageNumber}, Nothing)

        p.PRIA_DOCUMENT = New List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENT)
        p.PRIA_DOCUMENT.Add(_CreatePriaDocument(instrumentCode, imageFile))

        Return p
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreatePriaDocument(instrumentCode As String, imageFile As FileInfo) As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENT
        Dim d As New REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENT
        Dim instrumentDal As New InstrumentDal(_connectionString)

        ' Each package carries a single document with sequence "1" and unique identifier "0".
        d.RecordableDocumentSequenceIdentifier = "1"
        ' The document type text comes from the instrument name lookup, while _Code keeps the code
        ' the caller upper-cased.
        d.RecordableDocumentType = instrumentDal.GetInstrumentName(instrumentCode)
        d._Code = instrumentCode
        d._UniqueIdentifier = "0"
        d.GRANTOR = _CreatePriaGrantors()
        d.GRANTEE = _CreatePriaGrantees()
        d.EMBEDDED_FILE = New List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILE)
        d.EMBEDDED_FILE.Add(_CreateEmbeddedFile(imageFile))
        Return d
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreatePriaGrantors() As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTOR)
        ' Returns a one-element list rather than an empty one, with every name and address field
        ' set to String.Empty; _CreatePriaGrantees below does the same for grantees.
        Dim gList As New List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTOR)
        Dim g As New REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTOR

        g._City = String.Empty
        g._PostalCode = String.Empty
        g._State = String.Empty
        g._StreetAddress = String.Empty
        g._StreetAddress2 = String.Empty
        g._FirstName = String.Empty
        g._LastName = String.Empty
        g._MiddleName = String.Empty
        g._NameSuffix = String.Empty

        gList.Add(g)

        Return gList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreatePriaGrantees() As List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTEE)
        Dim gList As New List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTEE)
        Dim g As New REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTGRANTEE

        g._City = String.Empty
        g._PostalCode = String.Empty
        g._State = String.Empty
        g._StreetAddress = String.Empty
        g._StreetAddress2 = String.Empty
        g._FirstName = String.Empty
        g._LastName = String.Empty
        g._MiddleName = String.Empty
        g._NameSuffix = String.Empty

        gList.Add(g)

        Return gList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateEmbeddedFile(imageFile As FileInfo) As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILE
        ' Describes the payload as base64 TIFF whatever the file's actual extension, using the
        ' file name as given.
        Dim e As New REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILE
        e.EmbeddedFileName = imageFile.Name
        e.EmbeddedFileType = "tiff"
        e.EmbeddedFileVersion = String.Empty
        e.FileDescription = String.Empty
        e.FileEncodingType = "base64"
        e.MIMEType = "image/tiff"
        e._ID = String.Empty
        e.DOCUMENT = New List(Of REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILEDOCUMENT)
        e.DOCUMENT.Add(_CreateDocument(imageFile))
        Return e
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateDocument(imageFile As FileInfo) As REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILEDOCUMENT
        Dim d As New REQUEST_GROUPREQUESTPRIA_REQUESTPACKAGEPRIA_DOCUMENTEMBEDDED_FILEDOCUMENT
        d._DocumentNonRecordableIndicator = "N"
        'Convert the image to a base64 string
        Dim imageData = File.ReadAllBytes(imageFile.FullName)
        d.Value = Convert.ToBase64String(imageData)
        Return d
    End Function

#End Region

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateSubmittingParty(vendorCode As String) As REQUEST_GROUPSUBMITTING_PARTY
        Dim s As New REQUEST_GROUPSUBMITTING_PARTY
        ' The submitting party is identified by the vendor code alone.
        s._Identifier = vendorCode
        Return s
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateReceivingParty() As REQUEST_GROUPRECEIVING_PARTY
        Dim r As New REQUEST_GROUPRECEIVING_PARTY
        r._Identifier = String.Empty
        Return r
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateRequestingParty(vendorCode As String) As REQUEST_GROUPREQUESTING_PARTY

        Dim r As New REQUEST_GROUPREQUESTING_PARTY
        ' The requesting party's name comes from the vendor name lookup for the code; all address
        ' and contact fields are empty strings.
        Dim vendorName = _eRecordingDal.Value.GetEVendorName(vendorCode)

        r._City = String.Empty
        r._State = String.Empty
        r._Country = String.Empty
        r._Name = vendorName
        r._PostalCode = String.Empty
        r._StreetAddress = String.Empty
        r._StreetAddress2 = String.Empty
        r.CONTACT_DETAIL = _CreateRequestingPartyContactDetail()
        Return r
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateRequestingPartyContactDetail() As REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAIL
        Dim c As New REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAIL
        c._Name = String.Empty
        c.CONTACT_POINT = _CreateRequestingPartyContactDetailContactPoint()
        Return c
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Function _CreateRequestingPartyContactDetailContactPoint() _
        As REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAILCONTACT_POINT
        Dim cp As New REQUEST_GROUPREQUESTING_PARTYCONTACT_DETAILCONTACT_POINT
        cp._RoleType = String.Empty
        cp._Type = String.Empty
        cp._TypeOtherDescription = String.Empty
        cp._Value = String.Empty
        Return cp
    End Function

#End Region

    ''' <summary>
    ''' Collects every failure instead of stopping at the first, so the caller can show them all at
    ''' once.
    ''' </summary>
    Private Function _ValidateERejectionReason(reason As ERejectionReason) As List(Of ValidationItem)
        Dim validationItems As New List(Of ValidationItem)

        ' The uniqueness lookup runs only when a sort order is present, and it is passed the
        ' reason's own id. A missing sort order is reported by the required check below instead.
        Dim sortOrderExists As Boolean = reason.SortOrder.HasValue AndAlso
                                         _eRecordingDal.Value.IsRejectionReasonSortUsed(reason.SortOrder.Value, reason.ERejectionReasonId)

        If sortOrderExists Then
            validationItems.Add(New ValidationItem("eRejection Reason with sort order already exists. Please enter another value for the sort order.",
                                                   ErrorSeverity.Normal))
        End If

        If String.IsNullOrWhiteSpace(reason.Reason) Then
            validationItems.Add(New ValidationItem("Reason is required. Please enter a reason.", ErrorSeverity.Normal))
        End If

        If Not reason.SortOrder.HasValue Then
            validationItems.Add(New ValidationItem("Sort order is required. Please enter a sort order.", ErrorSeverity.Normal))
        End If

        Return validationItems
    End Function

    Private Function _ValidateEVendor(vendor As EVendor) As List(Of ValidationItem)

        Dim validationItems As New List(Of ValidationItem)
        Dim vendorExists As Boolean = _eRecordingDal.Value.DoesEVendorNameExist(vendor.VendorName, vendor.EVendorID)
        Dim vendorCodeExists As Boolean = _eRecordingDal.Value.DoesEVendorCodeExist(vendor.VendorCode, vendor.EVendorID)
        ' Username uniqueness is checked only for non-G2G vendors, although a username is still
        ' required for every vendor further down.
        Dim userNameExists As Boolean = (Not vendor.IsG2GVendor AndAlso _eRecordingDal.Value.DoesEVendorUsernameExist(vendor.Username, vendor.EVendorID))


        If vendorExists Then
            validationItems.Add(New ValidationItem("A vendor already exists with this name. Please enter a different name.", ErrorSeverity.Normal))
        End If

        If vendorCodeExists Then
            validationItems.Add(New ValidationItem("A vendor already exists with this code. Please enter a different code.", ErrorSeverity.Normal))
        End If

        If userNameExists Then
            validationItems.Add(New ValidationItem("A vendor already exists with this username. Please enter a different username.", ErrorSeverity.Normal))
        End If

        ' A CustomerID of 0 is treated as no customer selected.
        If vendor.CustomerID = 0 Then
            validationItems.Add(New ValidationItem("Customer is required. Please select a customer.", ErrorSeverity.Normal))
        End If

        If String.IsNullOrWhiteSpace(vendor.VendorName) Then
            validationItems.Add(New ValidationItem("Vendor name is required. Please enter a name.", ErrorSeverity.Normal))
        End If

        If String.IsNullOrWhiteSpace(vendor.VendorCode) Then
            validationItems.Add(New ValidationItem("Vendor code is required. Please enter a code.", ErrorSeverity.Normal))
        End If

        If String.IsNullOrWhiteSpace(vendor.Password) Then
            validationItems.Add(New ValidationItem("Password is required. Please enter a password.", ErrorSeverity.Normal))
        End If

        ' String.Equals compares ordinally and case-sensitively, and Nothing against "" counts as
        ' a mismatch.
        If Not String.Equals(vendor.Password, vendor.RetypePassword) Then
            validationItems.Add(New ValidationItem("Passwords do not match.", ErrorSeverity.Normal))
        End If

        If String.IsNullOrWhiteSpace(vendor.Username) Then
            validationItems.Add(New ValidationItem("Username is required. Please enter a username.", ErrorSeverity.Normal))
        End If

        Return validationItems

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NoValidation)>
    Private Sub _WriteEventLogEntry(eventSource As String, message As String,
                                    entryType As EventLogEntryType)
        ' Writes through the shared EventLog.WriteEntry with the given source name; the batch run
        ' calls it at the start of each folder and of each image.
        EventLog.WriteEntry(eventSource, message, entryType)
    End Sub

#Region " Methods to Change Back to Atalasoft "

    ''' <summary>
    ''' Resamples sourceImage so that its pixel dimensions fit the target DPI x and y at the same
    ''' physical size, then stamps the new resolution. Example: a 2550 x 3300 image at 300 dpi
    ''' resampled to 150 dpi gets scale 0.5 and becomes 1275 x 1650. SizeF.ToSize truncates any
    ''' fractional pixels.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
    Private Function _ChangeImageResolution(x As Integer, y As Integer, sourceImage As Atalasoft.Imaging.AtalaImage) As Atalasoft.Imaging.AtalaImage

        Dim resolution As Atalasoft.Imaging.Dpi = New Atalasoft.Imaging.Dpi(x, y, Atalasoft.Imaging.ResolutionUnit.DotsPerInch)
        Dim scaleX = CSng(resolution.X) / CSng(sourceImage.Resolution.X)
        Dim scaleY = CSng(resolution.Y) / CSng(sourceImage.Resolution.Y)
        Dim scaleFactor As PointF = New PointF(scaleX, scaleY)
        Dim size As SizeF = New SizeF(scaleFactor.X * sourceImage.Width, scaleFactor.Y * sourceImage.Height)
        Dim resizeCommand As Atalasoft.Imaging.ImageProcessing.ResampleCommand = New Atalasoft.Imaging.ImageProcessing.ResampleCommand(size.ToSize())
        Dim returnImage = resizeCommand.Apply(sourceImage).Image
        ' Stamps the requested DPI onto the output so that its reported physical size matches the
        ' source.
        returnImage.Resolution = resolution
        Return returnImage

    End Function

#End Region

#End Region

End Class
