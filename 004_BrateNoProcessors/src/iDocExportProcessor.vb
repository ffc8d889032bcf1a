' Runs one export of document data into a folder on disk and, when asked, ships that folder as a
' zip archive over FTP or SFTP. DoExport reads the resource path, then the changed document IDs,
' empties the export folder, writes one XML file per document in batches and copies their images.
' It then adds the stats, instruments, government lots and removals files, and finally zips and
' uploads. Each step reports problems by adding strings to the shared iDocExportResults.Errors
' list, and most later steps check that list first, so one failure skips what follows. Progress
' goes to an appending sync log, a per-run current export log and, in debug mode, a debug log
' beside the assembly.
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Core.Factories
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.DataAccess.DAL
Imports Ionic.Zip
Imports NTPClient

''' <summary>
''' Within one instance, DoExport stores the debug flag in _debugMode, and that field then decides
''' debug logging in every private helper, since those helpers receive no criteria.
''' </summary>
Public Class iDocExportProcessor

#Region "Variables / Properties"

#Region "Constants"

  ''' <summary>
  ''' Fixed names of the reference files written into the export folder after the per-document
  ''' &lt;Number&gt;.xml files, so a document whose Number matches one of these names is replaced by
  ''' the reference file.
  ''' </summary>
  Private Const stats_file_name As String = "stats.xml"
  Private Const government_lots_file_name As String = "gov_lots.xml"
  Private Const instruments_file_name As String = "instruments.xml"
  Private Const removals_file_name As String = "removals.xml"
  ''' <summary>
  ''' Used for the per-run log when the temp_log_filename option is blank; all three log files sit
  ''' in the assembly's folder found by _GetLocalPath.
  ''' </summary>
  Private Const default_current_export_log_file_name As String = "CurrentExportLog.txt"
  Private Const default_debug_export_log_file_name As String = "DebugLog.txt"
  ''' <summary>
  ''' Only ever appended to; the only file truncated at the start of a run is the current export
  ''' log.
  ''' </summary>
  Private Const log_file_name As String = "SyncLog.txt"
  ''' <summary>
  ''' Host queried by CurrentDateTime; every read of that property makes a new network request to
  ''' it.
  ''' </summary>
  Private Const time_server As String = "tick.usno.navy.mil"

#End Region

  ''' <summary>
  ''' Nothing when the parameterless constructor is used; the options DAL then uses its own default
  ''' constructor, while the export DAL and every UtilitiesProcessor are still handed this value.
  ''' </summary>
  Private ReadOnly _connectionString As String
  ''' <summary>
  ''' Lazy, so each DAL is only built on the first .Value; a failure building one shows up inside
  ''' whichever step first reads it.
  ''' </summary>
  Private _optionsDal As Lazy(Of OptionsDal)
  Private _iDocSyncDal As Lazy(Of iDocExportDal)
  ''' <summary>
  ''' Filled on first need by _SetCurrentExportLogFileName and kept for the life of the instance, so
  ''' the temp_log_filename option is read at most once per instance.
  ''' </summary>
  Private _currentLogFileName As String
  ''' <summary>
  ''' False until DoExport copies criteria.DebugMode in, so debug lines from the constructors, and
  ''' from the PerformInitialExport methods when they run before DoExport, write nothing.
  ''' </summary>
  Private _debugMode As Boolean

  ''' <summary>
  ''' Reads the time from the NTP server and never throws: any exception falls back to the local
  ''' clock. Code that needs one consistent instant must read it once and keep the value.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CodeFirst)>
  Public ReadOnly Property CurrentDateTime As Date
    Get
      'We want to use actual time so log file names and creation dates check out
      'VM Time could get thrown off by leaving server when sleeping / wake, etc.
      Try
        Dim time As New NTPClient.NTPClient(time_server)
        time.Connect(False)
        Return time.TransmitTimestamp
      Catch ex As Exception
        ' No network, a failed lookup or a timeout all land here, so log times in one run may come
        ' from both the server and the machine clock.
        Return Now
      End Try
    End Get
  End Property

#End Region


#Region "Constructor"

  ''' <summary>
  ''' The DALs are only wrapped here, not opened; the event log source check then runs with
  ''' _debugMode still False.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CodeFirst)>
  Public Sub New()
    _InitializeDals()
    _InitializeEventLog()
  End Sub

  ''' <summary>
  ''' The connection string given here reaches both DALs and every UtilitiesProcessor and export
  ''' factory created later.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CodeFirst)>
  Public Sub New(connectionString As String)
    _connectionString = connectionString
    _InitializeDals()
    _InitializeEventLog()
  End Sub

#End Region


#Region "Public Methods"

  ''' <summary>
  ''' Perform the iDoc Export.
  ''' </summary>
  ''' <param name="criteria">The options that control the export.</param>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Logging)>
  Public Function DoExport(criteria As iDocExportCriteria) As iDocExportResults

    ' Copied to the field so the private helpers, which take no criteria, log under the same debug
    ' setting.
    _debugMode = criteria.DebugMode
    WriteToDebugLog("Entering main DoExport Function in Processor", criteria.DebugMode)

    Dim syncDateTime As DateTime
    Dim exportResult As New iDocExportResults
    Dim resourcePath As String = String.Empty
    Dim documentIds As List(Of Integer) = New List(Of Integer)

    'Get the 'resource_path' BrateNo Option.
    Try
      WriteToDebugLog("Getting & Setting Resource Path", criteria.DebugMode)
      ' Trailing backslashes are trimmed, e.g. a value ending 'Resources\' becomes one ending
      ' 'Resources', so the Path.Combine call in _CopyImages gets a clean base. A Nothing result
      ' makes TrimEnd throw, and the Catch below records that.
      resourcePath = _optionsDal.Value.GetOptionValue(New OptionCriteria With {.OptionKey = "resource_path"}).TrimEnd("\"c)

      ' A blank path stops the whole export even though only image copying uses it.
      If String.IsNullOrWhiteSpace(resourcePath) Then
        exportResult.Errors.Add($"{CurrentDateTime.ToString()}: Unable to export: Resource path is not set in BrateNo.")
      End If
      WriteToDebugLog("Done Setting Resource Path", criteria.DebugMode)
    Catch ex As Exception
      WriteToDebugLog($"Error: {ex.ToString()}", criteria.DebugMode)
      exportResult.Errors.Add(ex.ToString())
    End Try

    'If all is well, continue to generating the documents data.
    If Not exportResult.Errors.Any() Then

      Try
        ' Each read of CurrentDateTime makes a new time-server query. The time is read once,
        ' before the document IDs, and both syncDateTime and LastSyncTime come from that read.
        syncDateTime = CurrentDateTime
        WriteToDebugLog("Getting document IDs to Export", criteria.DebugMode)
        ' The criteria decide which documents count as new or changed; the DAL returns IDs only,
        ' and the full documents are loaded in batches below.
        documentIds = _iDocSyncDal.Value.GetNewAndChangedDocumentIdsForiDocExport(criteria)
        WriteToDebugLog("Done Getting document IDs to Export", criteria.DebugMode)
        ' Month and day have no leading zeros and the hour uses a 12-hour clock with an AM/PM
        ' marker; this exact string is what gets stored in the last sync option at the end of a
        ' successful run.
        exportResult.LastSyncTime = syncDateTime.ToString("M/d/yyyy h:mm:ss tt")
      Catch ex As Exception
        WriteToDebugLog($"Error: {ex.ToString()}", criteria.DebugMode)
        exportResult.Errors.Add($"{CurrentDateTime.ToString()}: Unable to export: Encountered an error retrieving document data.")
      End Try

      ' This runs even when the ID query above failed, so the folder is still emptied; the Errors
      ' check right after it then skips all writing.
      WriteToDebugLog("Initializing Export Directory", criteria.DebugMode)
      ' Empties or creates BaseExportFolder, so files from an earlier run never mix with this
      ' one's output or its archive.
      _InitializeExportDirectory(criteria, exportResult)
      WriteToDebugLog("Done Initializing Export Directory", criteria.DebugMode)

      If Not exportResult.Errors.Any() Then
        Dim documents As List(Of Document)
        Dim totalDocuments As Integer = 0

        ' With no IDs the batch loop is skipped, but the reference files, zip and upload still
        ' run, so a run with zero documents still produces a full export.
        If (documentIds IsNot Nothing) AndAlso (documentIds.Any) Then

          Dim documentIdsLoaded As New List(Of Integer)
          Dim totalDocumentIds As Integer = documentIds.Count
          Dim totalDocIdsIterated As Integer = 0
          Dim documentIdsTakenForLoad As List(Of Integer)

          documentIdsLoaded.AddRange(documentIds)
          WriteToDebugLog("Iterating documents...", criteria.DebugMode)

          ' Batching trace: 2,500 IDs give batches of 1,000, 1,000 and 500, and
          ' totalDocIdsIterated reaches 2,500 after the third pass, ending the loop. Taking from
          ' the front and then calling RemoveRange keeps documentIdsLoaded holding only the IDs
          ' not yet loaded.
          While totalDocIdsIterated < totalDocumentIds
            'Loop and get 1000 at a time instead of all documents at once. This helps prevent unforseen out of memory exceptions being thrown
            Try
              documentIdsTakenForLoad = documentIdsLoaded.Take(1000).ToList
              totalDocIdsIterated += documentIdsTakenForLoad.Count
              documentIdsLoaded.RemoveRange(0, documentIdsTakenForLoad.Count)


              WriteToDebugLog("Getting document results from IDs", criteria.DebugMode)
              ' Only this load and the batch bookkeeping are guarded; an exception here exits the
              ' While and leaves earlier batches' files on disk.
              documents = _iDocSyncDal.Value.GetDocumentsForiDocSync(documentIdsTakenForLoad)
              WriteToDebugLog("Done Getting document results from IDs", criteria.DebugMode)

            Catch ex As Exception
              WriteToDebugLog($"Error: {ex.ToString()}", criteria.DebugMode)
              exportResult.Errors.Add($"{CurrentDateTime.ToString()}: Unable to export: Encountered the following error retrieving document data.")
              Exit While
            End Try

            'More error checking
            If Not exportResult.Errors.Any AndAlso documents.Any Then
              ' Returns how many XML files this batch wrote; the running total becomes
              ' ExportedDocumentCount after the loop.
              totalDocuments += _GenerateDocumentXMLFiles(criteria, documents, exportResult)

              ' Images are copied per batch, right after that batch's XML files, and only when
              ' writing them added no errors.
              If Not exportResult.Errors.Any Then
                'Copy images from resource path to the export folder.
                _CopyImages(criteria, documents, resourcePath, exportResult)
              End If
            Else
              WriteToDebugLog("Quitting - errors encountered above", criteria.DebugMode)
            End If

          End While

          WriteToDebugLog("Done iterating documents...", criteria.DebugMode)

        End If

        ' The four writers run in a fixed order. A file write failure only adds to Errors and does
        ' not stop the others; an exception from a data read ends this step and is recorded.
        If Not exportResult.Errors.Any() Then

          Try
          WriteToDebugLog("Writing Stats", criteria.DebugMode)
          ' syncDateTime is the instant read just before the ID query, so stats.xml carries the
          ' same time as LastSyncTime.
          _WriteStats(syncDateTime, criteria.BaseExportFolder, exportResult)
          WriteToDebugLog("Done Writing Stats", criteria.DebugMode)

          WriteToDebugLog("Writing Instruments", criteria.DebugMode)
          _WriteInstruments(criteria.BaseExportFolder, exportResult)
          WriteToDebugLog("Done Writing Instruments", criteria.DebugMode)

          WriteToDebugLog("Writing Government Lots", criteria.DebugMode)
          _WriteGovernmentLots(criteria.BaseExportFolder, exportResult)
          WriteToDebugLog("Done Writing Government Lots", criteria.DebugMode)

          WriteToDebugLog("Writing Removals", criteria.DebugMode)
          ' Removals are requested against the previous sync time from the criteria, not this
          ' run's syncDateTime; a Nothing value is passed straight to the DAL.
          _WriteRemovals(criteria.BaseExportFolder, criteria.LastSyncDateTime, exportResult)
          WriteToDebugLog("Done Writing Removals", criteria.DebugMode)
          Catch ex As Exception
            WriteToDebugLog($"Error: {ex.ToString()}", criteria.DebugMode)
            exportResult.Errors.Add($"{CurrentDateTime.ToString()}: Unable to export: Encountered an error writing reference data: {ex.Message}")
            _WriteErrorsToLogs(exportResult)
          End Try

        Else
          ' Errors from batch loading, XML writing, image copies or folder setup reach the logs
          ' through this branch.
          WriteToDebugLog("Writing Errors To Logs", criteria.DebugMode)
          _WriteErrorsToLogs(exportResult)
          WriteToDebugLog("Done Writing Errors To Logs", criteria.DebugMode)
        End If

        'Ensure that the ExportedDocumentCount value is accurate.
        exportResult.ExportedDocumentCount = totalDocuments

        ' Upload needs an export with no errors. _FTPDocuments returns its own error list instead
        ' of writing to Errors, and that list is merged in here.
        If Not exportResult.Errors.Any() AndAlso criteria.FTPExport Then
          WriteToDebugLog("Beginning FTP Export", criteria.DebugMode)
          Try
            Dim ftpErrors As List(Of String) = _FTPDocuments(criteria, exportResult)
            If ftpErrors.Any Then
              exportResult.Errors.AddRange(ftpErrors)
              _WriteErrorsToLogs(exportResult)
            End If
            WriteToDebugLog("Completed FTP Export", criteria.DebugMode)
          Catch ex As Exception
            ' An exception escaping _FTPDocuments is logged after a blank separator line, matching
            ' the layout used in the other log blocks.
            Dim message As String = $"{CurrentDateTime.ToString()}: Error occurred during FTP process: {ex.ToString()}"
            exportResult.Errors.Add(message)
            WriteToDebugLog(message, criteria.DebugMode)
            WriteToDebugLog("Writing errors to logs", criteria.DebugMode)
            _WriteToFullLog(String.Empty, exportResult)
            _WriteToCurrentExportLog(String.Empty, exportResult)
            _WriteToFullLog(message, exportResult)
            _WriteToCurrentExportLog(message, exportResult)
            WriteToDebugLog("Done Writing errors to logs", criteria.DebugMode)
          End Try
        Else
          WriteToDebugLog("Quitting - errors encountered above", criteria.DebugMode)
        End If


        'Perform final export logging.
        If Not exportResult.Errors.Any Then
          WriteToDebugLog("Performing final export logging", criteria.DebugMode)
          _PerformFinalExportLogging(exportResult)
          WriteToDebugLog("Done Performing final export logging", criteria.DebugMode)

          WriteToDebugLog("Updating last sync date option", criteria.DebugMode)
          'Update sync date
          Dim optionKey As String = $"last_{criteria.SubsetToExport}_sync"
          ' The key is built from the subset, e.g. a SubsetToExport that renders as 'Abc' gives
          ' 'last_Abc_sync'. Its value is the time read before the IDs were fetched, so documents
          ' changed while this run was reading fall after the stored time.
          Dim exportOption As New OptionCriteria With {
                                         .OptionKey = optionKey,
                                         .OptionValue = exportResult.LastSyncTime
                                       }
          _optionsDal.Value.SetOption(exportOption, Nothing)
          WriteToDebugLog("Done Updating last sync date option", criteria.DebugMode)

        End If

      Else
        ' The errors here come from the ID query or from preparing the export folder; they are
        ' written as one block to both logs.
        WriteToDebugLog("Quitting - errors encountered above", criteria.DebugMode)

        'Write Errors and Events to logs
        Dim sbErrors As New StringBuilder
        sbErrors.AppendLine("The following errors occurred: ")
        sbErrors.AppendLine()
        For Each item In exportResult.Errors
          sbErrors.AppendLine(item)
        Next

        _WriteToFullLog(sbErrors.ToString(), exportResult)
        _WriteToCurrentExportLog(sbErrors.ToString(), exportResult)
      End If

    Else
      ' Reached only when the resource path could not be read or was blank.
      WriteToDebugLog("Quitting - errors encountered above", criteria.DebugMode)

      Dim sbErrors As New StringBuilder
      sbErrors.AppendLine("The following errors occurred: ")
      sbErrors.AppendLine()
      For Each item In exportResult.Errors
        sbErrors.AppendLine(item)
      Next

      _WriteToFullLog(sbErrors.ToString(), exportResult)
      _WriteToCurrentExportLog(sbErrors.ToString(), exportResult)
    End If

    WriteToDebugLog("Leaving main DoExport Function in Processor", criteria.DebugMode)

    ' Errors and the document count go back to the caller; outside the returned object, only the
    ' files, the logs and the last sync option record the outcome.
    Return exportResult
  End Function

  ''' <summary>
  ''' Writes the start line to SyncLog.txt first, then empties the current export log, then writes
  ''' the same line there. The current log therefore starts fresh with this run's opening line,
  ''' while the full log keeps its history. The time is read once for both copies.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Public Sub PerformInitialExportLogging()

    WriteToDebugLog("Entering PerformInitialExportLogging", _debugMode)

    'Start Log files and perform initial logging BEFORE calls to the stored procedure.
    Dim logMessage As String = $"{CurrentDateTime.ToString()}: Beginning export"
    _WriteToFullLog(logMessage)
    _StartNewCurrentFileLog()
    _WriteToCurrentExportLog(logMessage)

    WriteToDebugLog("Leaving PerformInitialExportLogging", _debugMode)
  End Sub

  ''' <summary>
  ''' Checks the filter value and the output path. Both checks always run, so a bad filter and a
  ''' blank path give two errors. Errors are returned and logged, and nothing is thrown.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Public Function PerformInitialExportValidation(filter As String, filePath As String) As iDocExportResults

    WriteToDebugLog("Entering PerformInitialExportValidation", _debugMode)

    Dim result As New iDocExportResults

    ' "none", "archive" and "validated" are all compared ignoring case.
    If String.IsNullOrWhiteSpace(filter) OrElse
          (Not filter.Equals("none", StringComparison.OrdinalIgnoreCase) AndAlso
          Not filter.Equals("archive", StringComparison.OrdinalIgnoreCase) AndAlso
          Not filter.Equals("validated", StringComparison.OrdinalIgnoreCase)) Then

      result.Errors.Add("Unable to Export: The 'Filter' parameter is not set to one of the valid options of ""none"", ""validated"" or ""archive"".")

    End If

    If String.IsNullOrWhiteSpace(filePath) Then
      result.Errors.Add("Unable to Export: The 'File Path' property is not set.")
    End If

    ' Logging goes through _WriteErrorsToLogs, which appends to whatever the current export log
    ' file already holds.
    If result.Errors.Any Then
      'Write to logs
      _WriteErrorsToLogs(result)
    End If

    'Return with all results so caller can know to quit etc. if errors exist
    WriteToDebugLog("Leaving PerformInitialExportValidation", _debugMode)
    Return result
  End Function

  ''' <summary>
  ''' Writes to the Windows Application log under the 'iDoc Export Plugin' source, creating the
  ''' source when it is missing. Nothing is written when isLoggingEnabled is False, and any failure
  ''' goes only to the debug log.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Logging)>
  Public Sub WriteEventLog(message As String, entryType As EventLogEntryType, isLoggingEnabled As Boolean)

    WriteToDebugLog("Entering WriteEventLog", _debugMode)
    Try
      If isLoggingEnabled Then
        If Not EventLog.SourceExists("iDoc Export Plugin") Then
          EventLog.CreateEventSource("iDoc Export Plugin", "Application")
        End If

        EventLog.WriteEntry("iDoc Export Plugin", message, entryType)
      End If
    Catch ex As Exception
      WriteToDebugLog($"Error: {ex.ToString()}", _debugMode)
    End Try
    WriteToDebugLog("Leaving WriteEventLog", _debugMode)

  End Sub

  ''' <summary>
  ''' The debugMode argument, not the _debugMode field, decides whether anything is written.
  ''' </summary>
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Logging)>
  Public Sub WriteToDebugLog(message As String, debugMode As Boolean)
    Try
      If debugMode AndAlso Not String.IsNullOrWhiteSpace(message) Then
        ' When _GetLocalPath returns an empty string, Path.Combine yields the bare file name,
        ' which then resolves against the process's current directory.
        Dim fileName As String = Path.Combine(_GetLocalPath(), default_debug_export_log_file_name)
        Dim sbMessage As New StringBuilder
        ' The hour is 24-hour yet still followed by the AM/PM marker, e.g. an afternoon entry
        ' shows '14:05:09 PM'.
        sbMessage.AppendLine($"{Now.ToString("yyyy-MM-dd HH:mm:ss tt")}: {message}")
        ' AppendAllText opens and closes the file on each call, so nothing is held open between
        ' entries.
        File.AppendAllText(fileName, sbMessage.ToString)
      End If
    Catch ex As Exception
      ' Failures here are written straight to the event log, whatever the criteria say.
      Try
        ' If the event log write also fails, the error is dropped, so WriteToDebugLog itself does
        ' not throw.
        EventLog.WriteEntry("iDoc Export Plugin", $"Error: {ex.ToString()}", EventLogEntryType.Error)
      Catch
      End Try
    End Try
  End Sub

#End Region

#Region "Private Methods"

#Region "Initialization Methods"

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.CodeFirst)>
  Private Sub _InitializeDals()
    ' The lambdas defer construction; Lazy in its default thread-safe mode builds each DAL once
    ' per instance.
    _iDocSyncDal = New Lazy(Of iDocExportDal)(Function() _LoadiDocSyncDal())
    _optionsDal = New Lazy(Of OptionsDal)(Function() _LoadOptionsDal())
  End Sub

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.CodeFirst)>
  Private Sub _InitializeEventLog()
    ' Constructors run before DoExport can set _debugMode, so these debug lines write nothing.
    WriteToDebugLog("Entering _InitializeEventLog", _debugMode)
    Try
      ' Creating the source up front lets later WriteEntry calls find it; a failure is swallowed
      ' and the constructor still completes.
      If Not EventLog.SourceExists("iDoc Export Plugin") Then
        EventLog.CreateEventSource("iDoc Export Plugin", "Application")
      End If
    Catch ex As Exception
      WriteToDebugLog($"Error: {ex.ToString()}", _debugMode)
    End Try
    WriteToDebugLog("Leaving _InitializeEventLog", _debugMode)

  End Sub

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.CodeFirst)>
  Private Function _LoadiDocSyncDal() As iDocExportDal
    Return New iDocExportDal(_connectionString)
  End Function

  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.CodeFirst)>
  Private Function _LoadOptionsDal() As OptionsDal
    ' Uses the parameterless OptionsDal constructor when no connection string was given, as with
    ' New(); the export DAL above has no such fallback.
    Return If(String.IsNullOrWhiteSpace(_connectionString), New OptionsDal, New OptionsDal(_connectionString))
  End Function

#End Region

#Region "Unable to Implement Logic (?) Without Large Overhaul"


  ''' <summary>
  ''' Looks up the per-run log file name in the temp_log_filename option through a new
  ''' UtilitiesProcessor, and falls back to CurrentExportLog.txt when the option is blank.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.NotImplemented)>
  Private Sub _SetCurrentExportLogFileName()

    WriteToDebugLog("Entering _SetCurrentExportLogFileName", _debugMode)

    'attempt to get file name from database
    Dim procProcessor As New UtilitiesProcessor(_connectionString)
    Dim fileName As String = procProcessor.GetOption(New OptionCriteria With {.OptionKey = "temp_log_filename"})

    'If no value previously set in the database, use the default file name
    If String.IsNullOrWhiteSpace(fileName) Then
      fileName = default_current_export_log_file_name
    End If

    _currentLogFileName = fileName

    WriteToDebugLog("Leaving _SetCurrentExportLogFileName", _debugMode)

  End Sub

#End Region

#Region "Export Components"

  ''' <summary>
  ''' Copies each document's images from the resource folder into the flat export folder when local
  ''' export is on. An image qualifies on a first export, when it has no LastModified, when it
  ''' changed at or after the last sync, or when the filter is ExportAll, and only if its source
  ''' file exists. A copy failure is recorded for that image and the loop goes on.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _CopyImages(criteria As iDocExportCriteria, documents As List(Of Document), resourcePath As String, exportResults As iDocExportResults)

    WriteToDebugLog("Entering _CopyImages", _debugMode)

    Dim destinationPath As String
    ' Documents whose Images is Nothing are skipped instead of failing the loop.
    For Each document In documents.Where(Function(item) item.Images IsNot Nothing)
      For Each image In document.Images

        Dim imageCanBeCopied As Boolean = False

        ' Despite its name this is the source path, resourcePath\Images\RelativePath\Filename;
        ' e.g. RelativePath 'a\b' and Filename 'x.jpg' give '<resource>\Images\a\b\x.jpg'.
        destinationPath = Path.Combine(resourcePath, "Images", image.RelativePath, image.Filename)

        ' Trace: with LastSyncDateTime unset, every image passes. With it set, an image modified
        ' one minute earlier is skipped unless FilterOption is ExportAll, while one modified at
        ' exactly that time is copied because the test is >=.
        If (
              (Not criteria.LastSyncDateTime.HasValue OrElse                        'First iDoc Export
               Not image.LastModified.HasValue OrElse                               'No modified date / time
               image.LastModified >= criteria.LastSyncDateTime.Value) OrElse        'Has modifed date / time greater or equal than last sync
              criteria.FilterOption = iDocExportFilterOptions.ExportAll             'User has chosen filter via command line to export all
            ) Then

          ' A missing source file is skipped silently; it never reaches the copy or the error
          ' list.
          If File.Exists(destinationPath) Then
            imageCanBeCopied = True
          End If

        End If

        If imageCanBeCopied Then

          ' The target is BaseExportFolder\Filename with RelativePath dropped, and the copy
          ' overwrites. Two images sharing a Filename therefore end up as one file holding
          ' whichever was copied last.
          If criteria.LocalExport Then
            ' If we have a local path specified for export, copy the files to that location.
            Dim newLocation As String = Path.Combine(criteria.BaseExportFolder, image.Filename)

            If File.Exists(destinationPath) Then

              ' The catch order puts ArgumentNullException before ArgumentException, and
              ' PathTooLong, DirectoryNotFound and FileNotFound before IOException, because each
              ' listed first derives from the later one. In the reverse order the specific
              ' messages would never be reached. Other exception types are not caught here.
              Try
                File.Copy(destinationPath, newLocation, True)
              Catch ex As UnauthorizedAccessException
                Dim message As String = $"{CurrentDateTime.ToString()}: Unable to copy image {destinationPath} to {newLocation}: The user does not have the required permissions to copy the image."
                WriteToDebugLog(message, criteria.DebugMode)
                exportResults.Errors.Add(message)
              Catch ex As ArgumentNullException
                Dim message As String = $"{CurrentDateTime.ToString()}: Unable to copy image {destinationPath} to {newLocation}: The source or destination is empty."
                WriteToDebugLog(message, criteria.DebugMode)
                exportResults.Errors.Add(message)
              Catch ex As ArgumentException
                Dim message As String = $"{CurrentDateTime.ToString()}: Unable to copy image {destinationPath} to {newLocation}: The source or destination is empty or contains one or more invalid characters as defined by InvalidPathChars."
                WriteToDebugLog(message, criteria.DebugMode)
                exportResults.Errors.Add(message)
              Catch ex As PathTooLongException
                Dim message As String = $"{CurrentDateTime.ToString()}: Unable to copy image {destinationPath} to {newLocation}: The specified path, file name or both exceed the system-defined maximum length (paths must be less than 248 characters and file names must be less than 260 characters)."
                WriteToDebugLog(message, criteria.DebugMode)
                exportResults.Errors.Add(message)
              Catch ex As DirectoryNotFoundException
                Dim message As String = $"{CurrentDateTime.ToString()}: Unable to copy image {destinationPath} to {newLocation}: The path specified in the source or destination path cannot be found (for example, it is on a mapped drive that is not accessible)."
                WriteToDebugLog(message, criteria.DebugMode)
                exportResults.Errors.Add(message)
              Catch ex As FileNotFoundException
                Dim message As String = $"{CurrentDateTime.ToString()}: Unable to copy image {destinationPath} to {newLocation}: Source file was not found."
                WriteToDebugLog(message, criteria.DebugMode)
                exportResults.Errors.Add(message)
              Catch ex As NotSupportedException
                Dim message As String = $"{CurrentDateTime.ToString()}: Unable to copy image {destinationPath} to {newLocation}: Source filename or destination filename is in an invalid format."
                WriteToDebugLog(message, criteria.DebugMode)
                exportResults.Errors.Add(message)
              Catch ex As IOException
                Dim message As String = $"{CurrentDateTime.ToString()}: Unable to copy image {destinationPath} to {newLocation}: An IO error has occurred."
                WriteToDebugLog(message, criteria.DebugMode)
                exportResults.Errors.Add(message)
              End Try

            End If
          End If

          If criteria.FTPExport Then
          End If

        End If
      Next
    Next

    WriteToDebugLog("Leaving _CopyImages", _debugMode)

  End Sub

  ''' <summary>
  ''' Checks the settings, zips the whole export folder and deletes everything else from it. It then
  ''' uploads each remaining file, retrying the whole set up to FTPRetryCount more times with a
  ''' 15-minute pause. Errors come back as a list; log writes along the way still pass
  ''' exportResults, so a failed log write lands in its Errors.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Function _FTPDocuments(criteria As iDocExportCriteria, ByRef exportResults As iDocExportResults) As List(Of String)

    WriteToDebugLog("Entering _FTPDocuments", _debugMode)

    Dim errors As New List(Of String)
    ' Used below only to list files for deletion; EnumerateFiles reads the folder when it is
    ' called, so the new archive is seen there.
    Dim baseExportFolder As New DirectoryInfo(criteria.BaseExportFolder)


    'Validate FTP settings
    WriteToDebugLog("Validating FTP Settings", criteria.DebugMode)
    ' Validation errors skip zipping and upload entirely and are returned as they are.
    Dim validateFTPSettingErrors As List(Of String) = _ValidateFTPSettings(criteria)
    errors.AddRange(validateFTPSettingErrors)

    If Not errors.Any Then

      WriteToDebugLog("Done validating FTP settings: Settings OK", criteria.DebugMode)

      Dim zipFileName As String
      Dim zipFilePath As String
      Try
        WriteToDebugLog("Creating Zip File for FTP", criteria.DebugMode)
        ' The name follows <Subset>Export_<yyyyMMdd>_<hhmmss>.zip. The date and the time come from
        ' two separate CurrentDateTime reads, and hh is the 12-hour hour with no AM/PM marker.
        zipFileName = $"{criteria.SubsetToExport}Export_{CurrentDateTime.Date.ToString("yyyyMMdd")}_{CurrentDateTime.ToString("hhmmss")}.zip"
        zipFilePath = Path.Combine(criteria.BaseExportFolder, zipFileName)
        WriteToDebugLog($"Determined path for zip file: {zipFilePath}", criteria.DebugMode)
        WriteToDebugLog("Creating Zip File in code", criteria.DebugMode)
        Using zip As New ZipFile()
          WriteToDebugLog($"Setting MaxOutputSegmentSize to: {1000000 * criteria.ArchiveSegmentSize}. Criteria.ArchiveSegmentSize = {criteria.ArchiveSegmentSize}", criteria.DebugMode)
          ' Segment size in bytes is ArchiveSegmentSize times 1,000,000, e.g. 25 gives parts of
          ' 25,000,000 bytes. DotNetZip writes the extra segments with .z01, .z02 and so on beside
          ' the final .zip.
          zip.MaxOutputSegmentSize = 1000000 * criteria.ArchiveSegmentSize
          WriteToDebugLog($"Adding the following directory to the archive: {criteria.BaseExportFolder}", criteria.DebugMode)
          ' The empty directory name puts the folder's files at the archive root. Entries are
          ' collected here, before the archive is saved into the same folder, so the archive does
          ' not include itself.
          zip.AddDirectory(criteria.BaseExportFolder, String.Empty)
          WriteToDebugLog("Determining zip64 Option", criteria.DebugMode)
          ' The classic ZIP format stores the entry count in 16 bits, so more than 65,535 entries
          ' need Zip64; below that, Zip64 is turned off.
          If (zip.Entries.Count > 65535) Then
            WriteToDebugLog($"Using Zip64Option.AsNecessary. ftpExportZip.Entries.Count = {zip.Entries.Count}", criteria.DebugMode)
            zip.UseZip64WhenSaving = Zip64Option.AsNecessary
          Else
            WriteToDebugLog($"Using Zip64Option.Never. ftpExportZip.Entries.Count = {zip.Entries.Count}", criteria.DebugMode)
            zip.UseZip64WhenSaving = Zip64Option.Never
          End If
          WriteToDebugLog($"Attempting to save zip file to: {zipFilePath}", criteria.DebugMode)
          zip.Save(zipFilePath)
          WriteToDebugLog($"Done saving zip file to: {zipFilePath}", criteria.DebugMode)
        End Using
        WriteToDebugLog("Done creating Zip file for FTP", criteria.DebugMode)
      Catch ex As Exception
        WriteToDebugLog($"Error: {ex.ToString()}", criteria.DebugMode)
        errors.Add($"{CurrentDateTime.ToString()}: Unable to transmit to the FTP site: Exception occurred compressing files into zip archive.")
        _WriteToFullLog(String.Empty, exportResults)
        _WriteToCurrentExportLog(String.Empty, exportResults)
        Dim compressMessage As String = $"{CurrentDateTime.ToString()}: Error compressing files: {ex.ToString()}"
        _WriteToFullLog(compressMessage, exportResults)
        _WriteToCurrentExportLog(compressMessage, exportResults)
      End Try

      If Not errors.Any Then

        WriteToDebugLog("Completed creating Zip File for FTP", criteria.DebugMode)

        WriteToDebugLog("Attempting to remove all files other than .zip file", criteria.DebugMode)
        ' Keeps only files whose extension starts with .z, meaning the .zip and any .z01-style
        ' segments, so only the archive is uploaded; the loose XML and image files are deleted.
        ' Subfolders are left in place.
        For Each fileToDelete In baseExportFolder.EnumerateFiles().Where(Function(result) Not result.Extension.ToLower().StartsWith(".z", StringComparison.OrdinalIgnoreCase))
          fileToDelete.Delete()
        Next
        WriteToDebugLog("Successfully removed all files other than .zip file", criteria.DebugMode)

        Dim success As Boolean = False
        Dim tries As Integer = 0

        ' tries runs from 0 to FTPRetryCount inclusive, e.g. FTPRetryCount 2 allows 3 attempts,
        ' with 15-minute sleeps before the second and third. Each attempt lists the folder again
        ' and starts from the first file, so files already sent are sent again.
        While success = False AndAlso (tries <= criteria.FTPRetryCount)
          WriteToDebugLog($"Attempting to transmit to FTP site. Try: {tries + 1}", criteria.DebugMode)
          Try
            If tries > 0 Then
              ' Blocks the calling thread for the whole wait.
              Threading.Thread.Sleep(TimeSpan.FromMinutes(15))
            End If

            baseExportFolder = New DirectoryInfo(criteria.BaseExportFolder)

            For Each resultFile In baseExportFolder.GetFiles
              WriteToDebugLog($"Attempting to transmit the file {resultFile.Name} via FTP.", criteria.DebugMode)
              Dim factory As AExternalFactory
              ' Any mode other than SFTP uses the FTP zip factory. Validation above makes the
              ' host, username and password non-blank, so Trim never meets Nothing. Address joins
              ' the trimmed host and RemoteFTPPath directly, e.g. 'h' and '/in' give 'h/in'.
              If criteria.FTPTransferMode = FTPTransferMode.SFTP Then
                WriteToDebugLog("Setting up SFTP Export Factory", criteria.DebugMode)
                factory = New FileExportSFTPFactory(_connectionString, resultFile.Name,
                                                     New FTPCredential With {
                                                     .Username = criteria.FTPUsername.Trim(),
                                                     .Password = criteria.FTPPassword.Trim(),
                                                     .Address = $"{criteria.FTPHost.Trim()}{criteria.RemoteFTPPath}"
                                                   })
                WriteToDebugLog("Done Setting up SFTP Export Factory", criteria.DebugMode)
              Else
                WriteToDebugLog("Setting up FTP Export Factory", criteria.DebugMode)
                factory = New ZipExportFTPFactory(_connectionString, resultFile.Name,
                                                     New FTPCredential With {
                                                     .Username = criteria.FTPUsername.Trim(),
                                                     .Password = criteria.FTPPassword.Trim(),
                                                     .Address = $"{criteria.FTPHost.Trim()}{criteria.RemoteFTPPath}"
                                                   })
                WriteToDebugLog("Done Setting up FTP Export Factory", criteria.DebugMode)
              End If
              WriteToDebugLog("Initializing FTP Memory Stream", criteria.DebugMode)
              ' Each file is read fully into memory before it is sent, so the segment size set
              ' above bounds the memory used per send.
              Using memoryStream As New IO.MemoryStream()
                WriteToDebugLog("Initializing FTP File Stream", criteria.DebugMode)
                Using fileStream As New FileStream(resultFile.FullName, FileMode.Open)
                  WriteToDebugLog("Copying File Stream to Memory Stream", criteria.DebugMode)
                  fileStream.CopyTo(memoryStream)
                  WriteToDebugLog("Attempting to send...", criteria.DebugMode)
                  Dim sendResult As AExportResult = factory.Send(Of MemoryStream)(memoryStream,
                                                                                  ExternalFactoryConversionType.ComputerToComputer,
                                                                                  FTPMode.Passive)
                  ' success holds the outcome of the file just sent. A failed file ends the
                  ' For Each, so success is True afterwards only when every file was sent.
                  success = sendResult.Successful

                  ' A send counts as failed when Successful is False or when the result carries
                  ' any error messages, even if Successful is True.
                  If Not success OrElse (sendResult.ErrorMessages IsNot Nothing AndAlso sendResult.ErrorMessages.Any) Then
                    success = False
                    Dim message As String = $"{CurrentDateTime.ToString()}: Upload of {resultFile.Name} failed. {Environment.NewLine}Error Message: {sendResult.Message}"
                    WriteToDebugLog(message, criteria.DebugMode)
                    _WriteToFullLog(String.Empty, exportResults)
                    _WriteToCurrentExportLog(String.Empty, exportResults)
                    _WriteToFullLog(message, exportResults)
                    _WriteToCurrentExportLog(message)
                    _WriteToFullLog(String.Empty, exportResults)
                    _WriteToCurrentExportLog(String.Empty, exportResults)
                    message = $"{CurrentDateTime.ToString()}: Send Success Response From FTP Server: {success}"
                    _WriteToFullLog(message, exportResults)
                    _WriteToCurrentExportLog(message, exportResults)
                    If sendResult.ErrorMessages IsNot Nothing Then
                      message = $"{CurrentDateTime.ToString()}: FTP Errors Collection Count: {sendResult.ErrorMessages.Count}"
                      WriteToDebugLog(message, criteria.DebugMode)
                      _WriteToFullLog(String.Empty, exportResults)
                      _WriteToCurrentExportLog(String.Empty, exportResults)
                      _WriteToFullLog(message, exportResults)
                      _WriteToCurrentExportLog(message, exportResults)
                      For Each exceptionMessage In sendResult.ErrorMessages
                        success = False
                        message = $"{CurrentDateTime.ToString()}: Error occurred transferring files: {exceptionMessage}: "
                        WriteToDebugLog(message, criteria.DebugMode)
                        _WriteToFullLog(String.Empty, exportResults)
                        _WriteToFullLog(String.Empty, exportResults)
                        _WriteToFullLog(message, exportResults)
                        _WriteToCurrentExportLog(message, exportResults)
                      Next
                    End If
                    ' Stops this attempt at the first failed file; the While then retries from the
                    ' start, or ends once tries passes FTPRetryCount.
                    Exit For
                  Else
                    Dim message As String = $"{CurrentDateTime.ToString()}: Upload of {resultFile.Name} succeeded"
                    WriteToDebugLog(message, criteria.DebugMode)
                    _WriteToFullLog(String.Empty, exportResults)
                    _WriteToFullLog(String.Empty, exportResults)
                    _WriteToFullLog(message, exportResults)
                    _WriteToCurrentExportLog(message, exportResults)
                  End If
                End Using
              End Using
            Next
          Catch ex As Exception
            ' An exception adds to errors but does not end the While, so the remaining attempts
            ' still run. Because errors is no longer empty, the generic message below is not
            ' added.
            Dim message As String = $"{CurrentDateTime.ToString()}: Error sending file: {ex.ToString()}"
            WriteToDebugLog($"Error: {message}", criteria.DebugMode)
            errors.Add(message)
            WriteEventLog(message, EventLogEntryType.Error, criteria.EnableLogging)
            _WriteToFullLog(String.Empty, exportResults)
            _WriteToCurrentExportLog(String.Empty, exportResults)
            _WriteToFullLog(message, exportResults)
            _WriteToCurrentExportLog(message, exportResults)
          End Try
          tries += 1
        End While
        ' Covers attempts that failed only through send results: those failures are logged but
        ' never added to errors, so this one line is all the caller sees.
        If Not success AndAlso Not errors.Any Then
          errors.Add($"{CurrentDateTime.ToString()}: Error sending file: Unable to connect to FTP site")
        End If
      End If
    Else
      WriteToDebugLog("Done validating FTP settings: Validation Failed", criteria.DebugMode)
    End If

    WriteToDebugLog("Leaving _FTPDocuments", _debugMode)

    Return errors

  End Function

  ''' <summary>
  ''' Writes one &lt;Number&gt;.xml per document and returns how many were written. It stops at the
  ''' next document once Errors is not empty, including errors already present on entry, so a count
  ''' below the batch size means the rest were not attempted. Two documents with the same Number
  ''' write the same path, and the later one replaces the earlier.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Function _GenerateDocumentXMLFiles(iDocExportCriteria As iDocExportCriteria, documentsToExport As List(Of Document), exportResult As iDocExportResults) As Integer
    WriteToDebugLog("Entering _GenerateDocumentXMLFiles", _debugMode)
    Dim totalExportedDocuments As Integer = 0

    For Each docToExport In documentsToExport
      Dim xmlFileName As String = $"{docToExport.Number}.xml"
      Dim xmlFilePath As String = Path.Combine(iDocExportCriteria.BaseExportFolder, xmlFileName)

      'Do Export
      If Not exportResult.Errors.Any Then
        Dim result As Boolean = _HandleDocumentCreation(docToExport, exportResult, xmlFilePath)
        If result Then
          totalExportedDocuments += 1
        End If
      Else
        Exit For
      End If

    Next
    WriteToDebugLog("Leaving _GenerateDocumentXMLFiles", _debugMode)

    Return totalExportedDocuments
  End Function

  ''' <summary>
  ''' Finds the folder holding the executing assembly by turning its CodeBase URI into a local path.
  ''' It returns an empty string when that file cannot be found; _WriteToLog and
  ''' _StartNewCurrentFileLog then skip writing, while WriteToDebugLog falls back to a bare file
  ''' name.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Function _GetLocalPath() As String
    Dim currentPath As String = String.Empty
    Dim codeBase As String = Assembly.GetExecutingAssembly().CodeBase
    Dim uri As New Uri(codeBase)
    Dim path As String = uri.LocalPath

    If (File.Exists(path)) Then
      Dim file As New FileInfo(path)
      currentPath = file.DirectoryName
    End If

    Return currentPath
  End Function

  ''' <summary>
  ''' Writes document.ToXml to filePath, replacing any existing file, and returns True only when the
  ''' write went through. A caught exception returns False and adds one message to Errors, which
  ''' stops _GenerateDocumentXMLFiles at the next document.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Function _HandleDocumentCreation(document As Document, exportResult As iDocExportResults, filePath As String) As Boolean

    WriteToDebugLog("Entering _HandleDocumentCreation", _debugMode)

    Dim success As Boolean
    ' Derived exception types come before their bases, such as ArgumentNullException before
    ' ArgumentException and DirectoryNotFound and PathTooLong before IOException, so each keeps
    ' its own message.
    Try
      'Create xml file
      Using writer As StreamWriter = File.CreateText(filePath)
        Dim output As String = document.ToXml
        writer.Write(output)
        success = True
      End Using
    Catch ex As NotSupportedException
      Dim message = $"Unable to Export File {filePath}: The export path cannot be found (IE it is on a mapped drive that is not accessible)."
      WriteToDebugLog($"Error: {message}", _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As DirectoryNotFoundException
      Dim message = $"Unable to Export File {filePath}: The export path cannot be found (IE it is on a mapped drive that is not accessible)."
      WriteToDebugLog($"Error: {message}", _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As PathTooLongException
      Dim message = $"Unable to Export File {filePath}: The export path exceeds the allowed limit of 260 characters."
      WriteToDebugLog($"Error: {message}", _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As UnauthorizedAccessException
      Dim message = $"Unable to Export File {filePath}: User does not have required permission to create files in the directory specified in the 'File Path' property."
      WriteToDebugLog($"Error: {message}", _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentNullException
      Dim message = $"Unable to Export File {filePath}: There is an empty path."
      WriteToDebugLog($"Error: {message}", _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentException
      Dim message = $"Unable to Export File {filePath}: There is an empty path or the path contains one or more invalid characters as specified in InvalidPathsChars."
      WriteToDebugLog($"Error: {message}", _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As IOException
      Dim message = $"Unable to Export File {filePath}. IO Exception Occured"
      WriteToDebugLog($"Error: {message}", _debugMode)
      exportResult.Errors.Add(message)
    End Try

    WriteToDebugLog("Leaving _HandleDocumentCreation", _debugMode)

    Return success
  End Function

  ''' <summary>
  ''' Makes BaseExportFolder exist and hold no files: it creates the folder when missing and
  ''' otherwise deletes every file directly inside it, leaving subfolders and their contents. Each
  ''' failure becomes one timestamped error, with derived exception types caught before IOException
  ''' and ArgumentException.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _InitializeExportDirectory(criteria As iDocExportCriteria, exportResult As iDocExportResults)

    WriteToDebugLog("Entering _InitializeExportDirectory", _debugMode)

    'Initialize export directory is it doesn't exist
    Try
      If Not Directory.Exists(criteria.BaseExportFolder) Then
        Directory.CreateDirectory(criteria.BaseExportFolder)
      Else
        Dim sourceDirectory As New DirectoryInfo(criteria.BaseExportFolder)
        ' Leftover files from an earlier run would otherwise go into this run's archive and
        ' upload.
        For Each file In sourceDirectory.EnumerateFiles()
          file.Delete()
        Next
      End If
    Catch ex As NotSupportedException
      Dim message As String = $"{CurrentDateTime.ToString()}: Unable to export: The value specified in the 'File Path' property is invalid because it contains a colon ("":"") that is not part of the drive label (""C:\"")."
      WriteToDebugLog($"Error: {message}", criteria.DebugMode)
      exportResult.Errors.Add(message)
    Catch ex As DirectoryNotFoundException
      Dim message As String = $"{CurrentDateTime.ToString()}: Unable to export: The specified value in the 'File Path' property is invalid (for example, it resides on a mapped drive that is not accessible)."
      WriteToDebugLog($"Error: {message}", criteria.DebugMode)
      exportResult.Errors.Add(message)
    Catch ex As PathTooLongException
      Dim message As String = $"{CurrentDateTime.ToString()}: Unable to export: The value specified in the 'File Path' property exceeds the allowed 248 characters."
      WriteToDebugLog($"Error: {message}", criteria.DebugMode)
      exportResult.Errors.Add(message)
    Catch ex As IOException
      Dim message As String = $"{CurrentDateTime.ToString()}: Unable to export: Invalid directory specified in the 'File Path' property or the network name is not known."
      WriteToDebugLog($"Error: {message}", criteria.DebugMode)
      exportResult.Errors.Add(message)
    Catch ex As UnauthorizedAccessException
      Dim message As String = $"{CurrentDateTime.ToString()}: Unable to export: The directory specified in the 'File Path' property does not exist and the current user does not have the appropriate permissions to create it."
      WriteToDebugLog($"Error: {message}", criteria.DebugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentNullException
      Dim message As String = $"{CurrentDateTime.ToString()}: Unable to export: The 'File Path' property is not set."
      WriteToDebugLog($"Error: {message}", criteria.DebugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentException
      Dim message As String = $"{CurrentDateTime.ToString()}: Unable to export: Invalid directory specified in the 'File Path' property."
      WriteToDebugLog($"Error: {message}", criteria.DebugMode)
      exportResult.Errors.Add(message)
    End Try

    WriteToDebugLog("Leaving _InitializeExportDirectory", _debugMode)

  End Sub

  ''' <summary>
  ''' Writes the completion line, framed by a blank line and a row of asterisks, to both logs.
  ''' DoExport sets ExportedDocumentCount before calling this, so the count shown is the total
  ''' across all batches.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _PerformFinalExportLogging(ByRef results As iDocExportResults)

    WriteToDebugLog("Entering _PerformFinalExportLogging", _debugMode)

    Try
      Dim logMessage As String = $"{CurrentDateTime.ToString("M/d/yyyy h:mm:ss tt")}: Export completed - exported {results.ExportedDocumentCount} documents."
      _WriteToFullLog(String.Empty, results)
      _WriteToFullLog(logMessage, results)
      _WriteToFullLog("********************************************************************************************************************", results)
      _WriteToCurrentExportLog(String.Empty, results)
      _WriteToCurrentExportLog(logMessage, results)
      _WriteToCurrentExportLog("********************************************************************************************************************", results)

    Catch ex As Exception
      WriteToDebugLog($"Error: {ex.ToString()}", _debugMode)
    End Try

    WriteToDebugLog("Leaving _PerformFinalExportLogging", _debugMode)
  End Sub

  ''' <summary>
  ''' Writes stats.xml with the sync time and, when the iDoc_dates option is set, that option
  ''' embedded as a child element. A save failure adds one fixed message, and the details go only to
  ''' the debug log.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _WriteStats(syncDateTime As Date, baseExportPath As String, exportResults As iDocExportResults)

    WriteToDebugLog("Entering _WriteStats", _debugMode)

    Dim iDocDates As String = _optionsDal.Value.GetOptionValue(New OptionCriteria() With {.OptionKey = "iDoc_dates"})


    ' The root is <stats> with an ExportDateTime attribute taken from syncDateTime, which is the
    ' time read right before the document IDs were fetched.
    Dim xStats As XElement = New XElement(XName.Get("stats", ""), New XAttribute(XName.Get("ExportDateTime", ""), syncDateTime.ToString("M/d/yyyy h:mm:ss tt")), "")
    Dim stats As XElement = xStats

    If Not String.IsNullOrWhiteSpace(iDocDates) Then
      ' iDoc_dates must hold one well-formed XML element. XElement.Parse is outside the Try, so
      ' an XmlException from it reaches DoExport, which records it in Errors.
      stats.Add(XElement.Parse(iDocDates))
    End If

    Dim saveFilePath As String = Path.Combine(baseExportPath, stats_file_name)
    Try
      stats.Save(saveFilePath)
    Catch ex As Exception
      WriteToDebugLog($"Error: {ex.ToString()}", _debugMode)
      exportResults.Errors.Add("Unable to write 'stats.xml' file - An exception occurred.")
    End Try

    WriteToDebugLog("Leaving _WriteStats", _debugMode)
  End Sub

  ''' <summary>
  ''' A StreamWriter opened with append False creates the current export log or empties it, so each
  ''' run's current log starts blank; Flush and Close write nothing. This is skipped when the
  ''' assembly folder cannot be found.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _StartNewCurrentFileLog()

    WriteToDebugLog("Entering _StartNewCurrentFileLog", _debugMode)

    'Determine current log file if null
    If String.IsNullOrWhiteSpace(_currentLogFileName) Then
      ' Resolves the log file name first, so the truncated file is the same one
      ' _WriteToCurrentExportLog appends to later.
      _SetCurrentExportLogFileName()
    End If

    'Write to current export log
    Dim localPath As String = _GetLocalPath()
    If Not String.IsNullOrWhiteSpace(localPath) AndAlso Directory.Exists(localPath) Then
      Dim currentFullFileName As String = Path.Combine(localPath, _currentLogFileName)
      Using sw As New StreamWriter(currentFullFileName, False)
        sw.Flush()
        sw.Close()
      End Using
    End If

    WriteToDebugLog("Leaving _StartNewCurrentFileLog", _debugMode)
  End Sub

  ''' <summary>
  ''' Each missing setting adds its own error, so all problems are reported together. A port of 0
  ''' counts as not set and any other value passes. Each message reads CurrentDateTime, so each
  ''' makes its own time-server query.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.NotImplemented)>
  Private Function _ValidateFTPSettings(iDocExportCriteria As iDocExportCriteria) As List(Of String)

    WriteToDebugLog("Entering _ValidateFTPSettings", _debugMode)

    Dim errors As New List(Of String)

    If String.IsNullOrWhiteSpace(iDocExportCriteria.FTPHost) Then
      errors.Add($"{CurrentDateTime.ToString()}: Unable to transmit files: FTP Host is not set.")
    End If

    If String.IsNullOrWhiteSpace(iDocExportCriteria.FTPUsername) Then
      errors.Add($"{CurrentDateTime.ToString()}: Unable to transmit files: FTP username is not set.")
    End If

    If String.IsNullOrWhiteSpace(iDocExportCriteria.FTPPassword) Then
      errors.Add($"{CurrentDateTime.ToString()}: Unable to transmit files: FTP password is not set.")
    End If

    If iDocExportCriteria.FTPPort = 0 Then
      errors.Add($"{CurrentDateTime.ToString()}: Unable to transmit files: FTP Port is not set.")
    End If

    WriteToDebugLog("Leaving _ValidateFTPSettings", _debugMode)

    Return errors
  End Function

#End Region

#Region "Export Logging"

  ''' <summary>
  ''' Writes the current Errors list to both logs between dashed rules, with a blank line after each
  ''' error.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _WriteErrorsToLogs(ByRef results As iDocExportResults)
    WriteToDebugLog("Entering _WriteErrorsToLogs", _debugMode)
    _WriteToFullLog(String.Empty, results)
    _WriteToCurrentExportLog(String.Empty, results)
    _WriteToFullLog("----------------------------------------------------------------------------------------------------", results)
    _WriteToCurrentExportLog("----------------------------------------------------------------------------------------------------", results)
    _WriteToFullLog("Errors:", results)
    _WriteToCurrentExportLog("Errors:", results)
    ' Inside the loop the writes pass no results, so a failed log write cannot add to the Errors
    ' list being enumerated; changing a list while For Each walks it would throw.
    For Each err As String In results.Errors
      _WriteToFullLog(err)
      _WriteToCurrentExportLog(err)
      _WriteToFullLog(String.Empty)
      _WriteToCurrentExportLog(String.Empty)
    Next
    _WriteToFullLog("----------------------------------------------------------------------------------------------------", results)
    _WriteToCurrentExportLog("----------------------------------------------------------------------------------------------------", results)
    WriteToDebugLog("Leaving _WriteErrorsToLogs", _debugMode)
  End Sub

  ''' <summary>
  ''' Writes gov_lots.xml from DAL data shaped by four options: the township and range digit limits,
  ''' and whether to use a TRS prefix and a TRS suffix.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _WriteGovernmentLots(baseExportFolder As String, exportResult As iDocExportResults)

    WriteToDebugLog("Entering _WriteGovernmentLots", _debugMode)

    ' A new UtilitiesProcessor reads the two Boolean options, while the digit options come from
    ' the cached options DAL.
    Dim util As New UtilitiesProcessor(_connectionString)
    Dim filePath As String = Path.Combine(baseExportFolder, government_lots_file_name)
    Dim maxTwpDigits As String = _optionsDal.Value.GetOptionValue(New OptionCriteria() With {.OptionKey = "max_twp_digits"})
    Dim useTRSPrefix As Boolean = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "use_trs_prefix"})
    Dim useTRSSuffix As Boolean = util.GetBooleanOption(New OptionCriteria() With {.OptionKey = "use_trs_suffix"})
    Dim maxRgeDigits As String = _optionsDal.Value.GetOptionValue(New OptionCriteria() With {.OptionKey = "max_rge_digits"})

    ' A blank or non-numeric digit option becomes 0, e.g. '3' gives 3 and '' gives 0. CInt uses
    ' banker's rounding, so '2.5' gives 2.
    Dim twpDigits As Integer = If(IsNumeric(maxTwpDigits), CInt(maxTwpDigits), 0)
    Dim rgeDigits As Integer = If(IsNumeric(maxRgeDigits), CInt(maxRgeDigits), 0)

    ' This DAL call is outside the Try, so a failure here reaches DoExport, which records it in
    ' Errors.
    Dim govLots As GovernmentLots = _iDocSyncDal.Value.GetGovernmentLotsForExport(twpDigits, useTRSPrefix, useTRSSuffix,
                                                                            rgeDigits)
    Try
      ' File.CreateText overwrites any existing gov_lots.xml. Each caught type adds one error
      ' carrying the full exception text, and the next reference writer still runs.
      Using writer As StreamWriter = File.CreateText(filePath)
        Dim output As String = govLots.ToXml
        writer.Write(output)
      End Using
    Catch ex As NotSupportedException
      Dim message As String = $"Unable to Export 'gov_lots.xml' file: The export path cannot be found (IE it is on a mapped drive that is not accessible). {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As DirectoryNotFoundException
      Dim message As String = $"Unable to Export 'gov_lots.xml' file: The export path cannot be found (IE it is on a mapped drive that is not accessible). {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As PathTooLongException
      Dim message As String = $"Unable to Export 'gov_lots.xml' file: The export path exceeds the allowed limit of 260 characters. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As UnauthorizedAccessException
      Dim message As String = $"Unable to Export 'gov_lots.xml' file: User does not have required permission to create files in the directory specified in the 'File Path' property. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentNullException
      Dim message As String = $"Unable to Export 'gov_lots.xml' file: There is an empty path. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentException
      Dim message As String = $"Unable to Export 'gov_lots.xml' file: There is an empty path or the path contains one or more invalid characters as specified in InvalidPathsChars. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As IOException
      Dim message As String = $"Unable to Export 'gov_lots.xml' file: The following IO exception occurred:{ex.ToString()}."
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    End Try

    WriteToDebugLog("Leaving _WriteGovernmentLots", _debugMode)
  End Sub

  ''' <summary>
  ''' Writes instruments.xml from the export DAL. The DAL read sits before the Try, so its
  ''' exceptions go to DoExport's reference-data catch, while file errors are recorded here and let
  ''' the next writer run.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _WriteInstruments(baseExportFolder As String, exportResult As iDocExportResults)

    WriteToDebugLog("Entering _WriteInstruments", _debugMode)

    Dim filePath As String = Path.Combine(baseExportFolder, instruments_file_name)
    Dim instruments As iDocExportInstruments = _iDocSyncDal.Value.GetInstrumentsForiDocExport
    Try
      Using writer As StreamWriter = File.CreateText(filePath)
        Dim output As String = instruments.ToXml
        writer.Write(output)
      End Using
    Catch ex As NotSupportedException
      Dim message As String = $"Unable to Export 'instruments.xml' file: The export path cannot be found (IE it is on a mapped drive that is not accessible). {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As DirectoryNotFoundException
      Dim message As String = $"Unable to Export 'instruments.xml' file: The export path cannot be found (IE it is on a mapped drive that is not accessible). {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As PathTooLongException
      Dim message As String = $"Unable to Export 'instruments.xml' file: The export path exceeds the allowed limit of 260 characters. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As UnauthorizedAccessException
      Dim message As String = $"Unable to Export 'instruments.xml' file: User does not have required permission to create files in the directory specified in the 'File Path' property. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentNullException
      Dim message As String = $"Unable to Export 'instruments.xml' file: There is an empty path. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentException
      Dim message As String = $"Unable to Export 'instruments.xml' file: There is an empty path or the path contains one or more invalid characters as specified in InvalidPathsChars. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As IOException
      Dim message As String = $"Unable to Export 'instruments.xml' file: The following IO exception occurred. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    End Try

    WriteToDebugLog("Leaving _WriteInstruments", _debugMode)
  End Sub

  ''' <summary>
  ''' Writes removals.xml for the previous sync time, which is Nothing on a first export. The DAL
  ''' read sits before the Try, so its exceptions leave the method, while file exceptions become
  ''' errors here.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _WriteRemovals(baseExportFolder As String, lastSyncDateTime? As Date, exportResult As iDocExportResults)

    WriteToDebugLog("Entering _WriteRemovals", _debugMode)

    'Do actual removals export
    Dim filePath As String = Path.Combine(baseExportFolder, removals_file_name)
    Dim removals As iDocExportRemovals = _iDocSyncDal.Value.GetRemovalsForiDocExport(lastSyncDateTime)
    Try
      Using writer As StreamWriter = File.CreateText(filePath)
        Dim output As String = removals.ToXml
        writer.Write(output)
      End Using
    Catch ex As NotSupportedException
      Dim message As String = $"Unable to Export 'rermovals.xml' file: The export path cannot be found (IE it is on a mapped drive that is not accessible). {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As DirectoryNotFoundException
      Dim message As String = $"Unable to Export 'rermovals.xml' file: The export path cannot be found (IE it is on a mapped drive that is not accessible). {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As PathTooLongException
      Dim message As String = $"Unable to Export 'rermovals.xml' file: The export path exceeds the allowed limit of 260 characters. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As UnauthorizedAccessException
      Dim message As String = $"Unable to Export 'rermovals.xml' file: User does not have required permission to create files in the directory specified in the 'File Path' property. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentNullException
      Dim message As String = $"Unable to Export 'rermovals.xml' file: There is an empty path. {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As ArgumentException
      Dim message As String = $"Unable to Export 'rermovals.xml' file: There is an empty path or the path contains one or more invalid characters as specified in InvalidPathsChars.{ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    Catch ex As IOException
      Dim message As String = $"Unable to Export 'rermovals.xml' file: The following IO exception occurred: {ex.ToString()}"
      WriteToDebugLog(message, _debugMode)
      exportResult.Errors.Add(message)
    End Try

    WriteToDebugLog("Leaving _WriteRemovals", _debugMode)
  End Sub

  ''' <summary>
  ''' Appends one line to the per-run log and resolves its file name on first use. When results is
  ''' omitted, a failed write is only debug-logged.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _WriteToCurrentExportLog(logMessage As String, Optional ByRef results As iDocExportResults = Nothing)
    WriteToDebugLog("Entering _WriteToCurrentExportLog", _debugMode)
    'Determine current log file if null
    If String.IsNullOrWhiteSpace(_currentLogFileName) Then
      _SetCurrentExportLogFileName()
    End If
    _WriteToLog(logMessage, _currentLogFileName, results)
    WriteToDebugLog("Leaving _WriteToCurrentExportLog", _debugMode)
  End Sub

  ''' <summary>
  ''' Appends one line to SyncLog.txt, which keeps every run's history because no method here
  ''' truncates it.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.FileSystem)>
  Private Sub _WriteToFullLog(logMessage As String, Optional ByRef results As iDocExportResults = Nothing)
    WriteToDebugLog("Entering _WriteToFullLog", _debugMode)
    _WriteToLog(logMessage, log_file_name, results)
    WriteToDebugLog("Leaving _WriteToFullLog", _debugMode)
  End Sub

  ''' <summary>
  ''' Shared appender for both file logs: writes the message and a newline to filename in the
  ''' assembly folder, creating the file if needed, and does nothing when that folder is unknown. A
  ''' failure goes to the debug log and, when results was passed, its Message is added to Errors,
  ''' where DoExport's later checks treat it like any other failure.
  ''' </summary>
  <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.Logging)>
  Private Sub _WriteToLog(message As String, filename As String, ByRef results As iDocExportResults)

    WriteToDebugLog("Entering _WriteToLog", _debugMode)

    Dim localPath As String = _GetLocalPath()
    If Not String.IsNullOrWhiteSpace(localPath) AndAlso Directory.Exists(localPath) Then
      Dim fullFileName As String = Path.Combine(localPath, filename)
      Dim sw As StreamWriter = Nothing
      Try
        sw = New StreamWriter(fullFileName, True)
        Using sw
          sw.WriteLine(message)
          sw.Close()
        End Using
      Catch ex As Exception
        WriteToDebugLog($"Error: {ex.ToString()}", _debugMode)
        ' The writer is Nothing when its constructor threw, so it is closed only if it was
        ' created.
        If sw IsNot Nothing Then
          sw.Close()
          sw.Dispose()
        End If
        If results IsNot Nothing Then
          results.Errors.Add(ex.Message)
        End If
      End Try
    End If

    WriteToDebugLog("Leaving _WriteToLog", _debugMode)
  End Sub

#End Region

#End Region

End Class
