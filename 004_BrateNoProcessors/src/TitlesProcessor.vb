' Validates title brand and lookup records before handing writes to a lazily created titles data
' layer, and returns validation errors instead of throwing. Make and body type lookup changes are
' broadcast through the event aggregator after they are written. Read methods either pass
' data-layer results straight through or reshape them into combo box lists. Other methods build
' the next title number from stored options, fill lien text placeholders, release liens with an
' event log entry inside one transaction, and upload text content over SFTP. Both data layers
' share one connection string fixed at construction.
Imports System.IO
Imports Renci.SshNet
Imports System.Transactions
Imports BrateNo.Common
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Events
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.DAL

Public Class TitlesProcessor

  ''' <summary>
  ''' Wrapped in Lazy so no data-access object is built until a method first reads Value; the
  ''' default Lazy constructor is thread-safe, so concurrent first use still builds one instance.
  ''' </summary>
  Private _titlesDal As Lazy(Of TitlesDal)
  Private _optionsDal As Lazy(Of OptionsDal)
  ''' <summary>
  ''' Left Nothing by the parameterless constructor, which makes both loaders fall back to the data
  ''' layers' own parameterless constructors.
  ''' </summary>
  Private ReadOnly _connectionString As String

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
  Public Sub New()
    _InitializeDals()
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
  Public Sub New(ByVal connectionString As String)
    ' The loader lambdas read this field only when a data layer is first used, so a blank or
    ' whitespace string behaves exactly like the parameterless constructor.
    _connectionString = connectionString
    _InitializeDals()
  End Sub

  ''' <summary>
  ''' Builds the brand combo text. For example, alpha "A" and name "Auto" give "A - Auto", a blank
  ''' alpha with name "Auto" gives "Auto", and a blank name gives an empty string even when alpha is
  ''' set.
  ''' </summary>
  Private Function _GetBrandDisplayText(ByVal alpha As String, ByVal name As String) As String
    Dim result As String = String.Empty

    If Not String.IsNullOrWhiteSpace(alpha) AndAlso Not String.IsNullOrWhiteSpace(name) Then
      result = $"{alpha} - {name}"
    ElseIf Not String.IsNullOrWhiteSpace(name) Then
      result = name
    End If

    Return result
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
  Private Sub _InitializeDals()
    _titlesDal = New Lazy(Of TitlesDal)(Function() As TitlesDal
                                          Return _LoadTitlesDal()
                                        End Function)

    _optionsDal = New Lazy(Of OptionsDal)(Function() As OptionsDal
                                            Return _LoadOptionsDal()
                                          End Function)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
  Private Function _LoadOptionsDal() As OptionsDal
    ' A whitespace-only connection string counts as missing, the same rule _LoadTitlesDal applies.
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New OptionsDal()
    End If

    Return New OptionsDal(_connectionString)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
  Private Function _LoadTitlesDal() As TitlesDal
    If String.IsNullOrWhiteSpace(_connectionString) Then
      Return New TitlesDal()
    End If

    Return New TitlesDal(_connectionString)
  End Function

  ''' <summary>
  ''' Collects every failure instead of stopping at the first, so the caller can show all messages
  ''' at once. An empty list is the only signal that the brand may be written.
  ''' </summary>
  Private Function _ValidateBrand(ByVal brand As TitleBrandEntity, allowBlankName As Boolean, ByVal isEdit As Boolean) As List(Of ValidationItem)
    Dim validationErrors As New List(Of ValidationItem)
    If Not brand.Code.HasValue OrElse brand.Code.Value <= 0 Then
      validationErrors.Add(New ValidationItem("Please enter a code."))
    End If
    If String.IsNullOrWhiteSpace(brand.Name) AndAlso Not allowBlankName Then
      validationErrors.Add(New ValidationItem("Please enter a name."))
    End If
    If String.IsNullOrWhiteSpace(brand.Alpha) Then
      validationErrors.Add(New ValidationItem("Please enter an alpha."))
    End If

    ' On edit the brand's own Id goes to the data layer so its existing row is not counted as a
    ' clash; on add -1 is passed.
    Dim idToCheck As Integer = If(isEdit, brand.Id, -1)
    ' The duplicate check needs only HasValue, so a code of 0 or below still reaches the data
    ' layer and can produce a second message beside "Please enter a code."
    If brand.Code.HasValue AndAlso _titlesDal.Value.DoesBrandCodeExist(brand.Code.Value, idToCheck) Then
      validationErrors.Add(New ValidationItem("Code is already in use."))
    End If

    Return validationErrors
  End Function

  ''' <summary>
  ''' Works like _ValidateBrand, but the code is a string, and the data layer receives the whole
  ''' lookup object rather than just its code.
  ''' </summary>
  Private Function _ValidateLookup(ByVal titleLookup As ITitleLookup, allowBlankName As Boolean, ByVal isEdit As Boolean) As List(Of ValidationItem)
    Dim validationErrors As New List(Of ValidationItem)
    If String.IsNullOrWhiteSpace(titleLookup.Code) Then
      validationErrors.Add(New ValidationItem("Please enter a code."))
    End If
    If String.IsNullOrWhiteSpace(titleLookup.Name) AndAlso Not allowBlankName Then
      validationErrors.Add(New ValidationItem("Please enter a name."))
    End If

    Dim idToCheck As Integer = If(isEdit, titleLookup.Id, -1)
    ' This check runs even when Code is blank, so a blank code can also report "Code is already in
    ' use."
    If _titlesDal.Value.IsTitleLookupCodeInUse(titleLookup, idToCheck) Then
      validationErrors.Add(New ValidationItem("Code is already in use."))
    End If

    Return validationErrors
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Sub ActivateBrands(ids As List(Of TitleBrandEntity), active As Boolean)
    _titlesDal.Value().ActivateBrands(ids, active:=active)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Sub ActivateLookUps(ByVal lookups As List(Of ITitleLookup), ByVal active As Boolean)
    ' An empty list skips both the data-layer call and all events.
    If lookups.Count > 0 Then
      _titlesDal.Value.ActivateLookUps(lookups, active)

      Dim firstLookup As ITitleLookup = lookups.First()

      ' Only the first element's runtime type selects the event, so every item in a mixed list
      ' gets that event. Lists of other lookup types publish nothing.
      If TypeOf firstLookup Is TitleMakeEntity Then
        For Each item As ITitleLookup In lookups
          ' One event per item, each carrying that item's Id.
          BrateNoEventAggregator.GetEvent(Of TitlesMakeChanged)().Publish(item.Id)
        Next
      ElseIf TypeOf firstLookup Is TitleBodyTypeEntity Then
        For Each item As ITitleLookup In lookups
          BrateNoEventAggregator.GetEvent(Of TitlesBodyTypeChanged)().Publish(item.Id)
        Next
      End If
    End If
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Sub AddEventLog(ByVal args As TitleEventLogArgs)
    _titlesDal.Value.AddEventLog(args)
  End Sub

  ''' <summary>
  ''' Returns the validation messages; the brand is written only when the list is empty, so an empty
  ''' result means the add went through.
  ''' </summary>
  Public Function AddBrand(brand As TitleBrandEntity, ByVal allowBlankName As Boolean) As List(Of ValidationItem)
    Dim validationErrors As List(Of ValidationItem) = _ValidateBrand(brand, allowBlankName, False)
    If Not validationErrors.Any() Then
      _titlesDal.Value.AddBrand(brand)
    End If
    Return validationErrors
  End Function

  Public Function AddLookUp(lookup As ITitleLookup, ByVal allowBlankName As Boolean) As List(Of ValidationItem)
    Dim validationErrors As List(Of ValidationItem) = _ValidateLookup(lookup, allowBlankName, False)
    If Not validationErrors.Any() Then
      ' The event is published after the add, using lookup.Id as it stands once AddLookup returns.
      _titlesDal.Value.AddLookup(lookup)
      If TypeOf lookup Is TitleMakeEntity Then
        BrateNoEventAggregator.GetEvent(Of TitlesMakeChanged)().Publish(lookup.Id)
      ElseIf TypeOf lookup Is TitleBodyTypeEntity Then
        BrateNoEventAggregator.GetEvent(Of TitlesBodyTypeChanged)().Publish(lookup.Id)
      End If
    End If
    Return validationErrors
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Sub AddModel(ByVal newModel As TitleModelEntity)
    _titlesDal.Value.AddModel(newModel)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Sub AddProtectedVIN(ByVal VIN As ProtectedVinEntity, ByVal allowBlankName As Boolean)
    _titlesDal.Value.AddProtectedVIN(VIN)
  End Sub

  Public Function EditBrand(brand As TitleBrandEntity, ByVal allowBlankName As Boolean) As List(Of ValidationItem)
    ' Passing True excludes the brand's own Id from the code-in-use check, so keeping an unchanged
    ' code does not fail.
    Dim validationErrors As List(Of ValidationItem) = _ValidateBrand(brand, allowBlankName, True)
    If Not validationErrors.Any() Then
      _titlesDal.Value.EditBrand(brand)
    End If
    Return validationErrors
  End Function

  Public Function EditLookup(lookUp As ITitleLookup, ByVal allowBlankName As Boolean) As List(Of ValidationItem)
    ' Same order as AddLookUp: validate, write, then publish. Nothing is published when validation
    ' fails.
    Dim validationErrors As List(Of ValidationItem) = _ValidateLookup(lookUp, allowBlankName, True)
    If Not validationErrors.Any() Then
      _titlesDal.Value.EditLookup(lookUp)
      If TypeOf lookUp Is TitleMakeEntity Then
        BrateNoEventAggregator.GetEvent(Of TitlesMakeChanged)().Publish(lookUp.Id)
      ElseIf TypeOf lookUp Is TitleBodyTypeEntity Then
        BrateNoEventAggregator.GetEvent(Of TitlesBodyTypeChanged)().Publish(lookUp.Id)
      End If
    End If
    Return validationErrors
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Sub EditProtectedVIN(ByVal VIN As ProtectedVinEntity, ByVal allowBlankName As Boolean)
    _titlesDal.Value.EditProtectedVIN(VIN)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function DoesTitleNumberExist(ByVal titleNumberToCheck As String, ByVal titleIdToIgnore As Integer) As Boolean
    Return _titlesDal.Value.DoesTitleNumberExist(titleNumberToCheck, titleIdToIgnore)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ExternalDependency)>
  Public Function ExportTitlesFile(criteria As TitlesExportCriteria) As List(Of String)
    Dim validationErrors As New List(Of String)

    Using stream = New MemoryStream()
      Using writer As StreamWriter = New StreamWriter(stream)
        ' StreamWriter's default encoding is UTF-8 without a byte order mark, so the uploaded
        ' bytes are the UTF-8 form of the text.
        writer.Write(criteria.SourceFile)
        writer.Flush()
        ' Flush and rewind are both needed: without them UploadFile would read from the end of the
        ' stream and send an empty file.
        stream.Position = 0

        Try
          Dim connectionInfo = New ConnectionInfo(criteria.Server, criteria.Username,
                                                  New PasswordAuthenticationMethod(criteria.Username, criteria.Password))

          Dim success As Boolean = False
          Using client = New SftpClient(connectionInfo)
            Try
              ' Connect failures of the caught types become messages, and the upload below is
              ' skipped. Other exception types reach the outer Catch.
              client.Connect()
            Catch ex As InvalidOperationException
              validationErrors.Add($"Unable to connect to FTP Host {criteria.Server}: The FTP Session was attempted to be opened but it is already open.")
            Catch ex As ArgumentOutOfRangeException
              validationErrors.Add($"Unable to connect to FTP Host {criteria.Server}: Invalid combination of host and credentials.")
            Catch ex As ArgumentException
              validationErrors.Add($"Unable to connect to FTP Host {criteria.Server}: Invalid combination of  host and credentials.")
            Catch ex As TimeoutException
              validationErrors.Add($"Unable to connect to FTP Host {criteria.Server}: Timeout waiting for host to respond.")
            End Try

            ' Runs only when Connect raised none of the caught exceptions.
            If Not validationErrors.Any Then
              If Not String.IsNullOrWhiteSpace(criteria.DestinationDirectory) Then
                ' A blank destination leaves the client in the directory the server opens the
                ' session in.
                client.ChangeDirectory(criteria.DestinationDirectory)
              End If
              client.UploadFile(stream, criteria.SourceFileName)
              success = True
            End If
          End Using

        Catch ex As Exception
          ' Also catches failures from ChangeDirectory and UploadFile and from building the
          ' connection info.
          validationErrors.Add($"Unable to export file to FTP Host {criteria.Server}: {ex.Message}")
        End Try
      End Using
    End Using

    Return validationErrors
  End Function

  ''' <summary>
  ''' Each active brand becomes an item whose Value is its Id. For example, Id 3 with alpha "A" and
  ''' name "Auto" becomes {3, "A - Auto"}. Items are sorted by display text.
  ''' </summary>
  Public Function GetBrandCodesForSelection(ByVal includeBlankFirstEntry As Boolean) As List(Of StandardComboBoxItem)
    Dim activeBrands = _titlesDal.Value.GetActiveBrands()
    Dim lookups = activeBrands.Select(Function(entity) New StandardComboBoxItem() With {
                                        .Value = entity.Id,
                                        .DisplayText = _GetBrandDisplayText(entity.Alpha, entity.Name)
                                      }).OrderBy(Function(item) item.DisplayText).ToList()

    If includeBlankFirstEntry Then
      ' Inserted after sorting, so the blank entry with Value -1 stays first.
      lookups.Insert(0, New StandardComboBoxItem(-1, String.Empty))
    End If

    Return lookups
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetBrands() As List(Of TitleBrandEntity)
    Return _titlesDal.Value.GetBrands()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetDefaultBrandCodeId() As Integer?
    Return _titlesDal.Value.GetDefaultBrandCodeId()
  End Function

  Public Function GetBodiesForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)
    Dim results As List(Of StringValueComboBoxItem) = _titlesDal.Value.GetBodyTypesForSearchControl(criteria)
    ' The blank entry goes in front of whatever order the data layer returned; the makes and
    ' models methods below follow the same rule.
    If criteria.InsertAdditionalItemAtBeginning Then
      results.Insert(0, New StringValueComboBoxItem(String.Empty, String.Empty))
    End If
    Return results
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetLookups(ByVal lookupType As Type) As List(Of ITitleLookup)
    Return _titlesDal.Value.GetLookups(lookupType)
  End Function

  Public Function GetMakesForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)
    Dim results As List(Of StringValueComboBoxItem) = _titlesDal.Value.GetMakesForSearchControl(criteria)
    If criteria.InsertAdditionalItemAtBeginning Then
      results.Insert(0, New StringValueComboBoxItem(String.Empty, String.Empty))
    End If
    Return results
  End Function

  Public Function GetModelsForSearchControl(criteria As TitlesSearchDropdownCriteria) As List(Of StringValueComboBoxItem)
    Dim results As List(Of StringValueComboBoxItem) = _titlesDal.Value.GetModelsForSearchControl(criteria)
    If criteria.InsertAdditionalItemAtBeginning Then
      results.Insert(0, New StringValueComboBoxItem(String.Empty, String.Empty))
    End If
    Return results
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetModelByCode(ByVal modelCode As String) As TitleModelEntity
    Return _titlesDal.Value.GetModelByCode(modelCode)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetModelByName(ByVal modelName As String) As TitleModelEntity
    Return _titlesDal.Value.GetModelByName(modelName)
  End Function

  Public Function GetNextTitleNumber(ByVal formatReturnValue As Boolean) As String

    ' Reading these options does not advance the counter; nothing in this method writes
    ' TitlesNextAutoNumber back.
    Dim sequenceNumber As String = _optionsDal.Value.GetOptionValue(New OptionCriteria With {.OptionKey = "TitlesNextAutoNumber"})
    Dim numberFormat As String = _optionsDal.Value.GetOptionValue(New OptionCriteria With {.OptionKey = "TitlesAutoNumberFormat"})
    Dim countyNumber As String = _optionsDal.Value.GetOptionValue(New OptionCriteria With {.OptionKey = "county_number"})

    Dim result = sequenceNumber

    ' Unformatted, the raw sequence value is returned. Formatted, the first pass puts the sequence
    ' into the "[inc]" token of the stored format, and the second pass takes that result and fills
    ' "[countynumber]".
    If formatReturnValue Then
      result = FormatHelpers.FormatAutoNumber(numberFormat, "[inc]", sequenceNumber)
      result = FormatHelpers.FormatAutoNumber(result, "[countynumber]", countyNumber)
    End If

    Return result
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetLiens(ByVal criteria As LienCriteria) As List(Of Lien)
    Return _titlesDal.Value.GetLiens(criteria)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetProtectedVINs() As List(Of ProtectedVinEntity)
    Return _titlesDal.Value.GetProtectedVINs()
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetTaxwiseTitle(titleNumber As String) As TaxwiseTitle
    Return _titlesDal.Value.GetTaxwiseTitle(titleNumber)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetTaxwiseMatchingTitles(ByVal criteria As TaxWiseTitleCriteria) As List(Of TaxWiseSearchResultTitle)
    Return _titlesDal.Value.GetTaxwiseMatchingTitles(criteria)
  End Function

  Public Function UpdateTaxwiseSalesTaxNumber(titleNumber As String, salesTaxNumber As String) As Boolean
    Return _titlesDal.Value.UpdateTaxwiseSalesTaxNumber(titleNumber, salesTaxNumber)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function GetTitlesWithUnreleasedLiensByDocumentID(ByVal documentId As Integer) As List(Of TitleLien)
    Return _titlesDal.Value.GetTitlesWithUnreleasedLiensByDocumentID(documentId)
  End Function

  Public Function GetVINtelligenceInfo(ByVal titleID As Integer) As VINtelligenceVINValidationInfo
    Dim result As New VINtelligenceVINValidationInfo

    ' The log entry is looked up only when the stored code is something other than NotBeValidated;
    ' otherwise MostRecentLogMessage keeps its default.
    result.ReturnCode = _titlesDal.Value.GetVINTelligenceCode(titleID)

    If result.ReturnCode <> VINTelligenceReturnCodes.NotBeValidated Then
      Dim mostRecentVINLog As TitleEventLogEntity = _titlesDal.Value.GetMostRecentVINValidationLogEntry(titleID)
      If mostRecentVINLog IsNot Nothing Then
        ' The message has the form "<Details> on <short date>", and the date uses the current
        ' culture's short date pattern.
        result.MostRecentLogMessage = $"{mostRecentVINLog.Details} on {mostRecentVINLog.EntryDateTime.Value.ToShortDateString()}"
      End If
    End If

    Return result
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Function IsBrandCodeInUse(ByVal codeId As Integer) As Boolean
    Return _titlesDal.Value.IsBrandCodeInUse(codeId)
  End Function

  '1/31/2020
  ' [Update Lien Tags]
  ' Created function to replace placeholders in given string with the appropriate text
  Public Function ReplaceLienTags(ByVal stringToFormat As String, ByVal lienHolder As String, ByVal lienAmount As Decimal, ByVal docNumber As String, ByVal recordDate As DateTime, ByVal receivedDate As DateTime?) As String
    ' The clerk name is read from the options even when the input string is blank.
    Dim formatted As String = stringToFormat
    Dim clerk As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("clerk_name"))

    ' Tags match regardless of case, so "[DocNumber]" and "[docnumber]" are both replaced.
    If Not String.IsNullOrWhiteSpace(formatted) Then
      formatted = formatted.ReplaceCaseInsensitive("[docnumber]", docNumber)
      ' The record date always uses the fixed MM/dd/yyyy pattern, while the received date below
      ' uses the culture's short date pattern "d".
      formatted = formatted.ReplaceCaseInsensitive("[recdate]", recordDate.ToString("MM/dd/yyyy"))
      formatted = formatted.ReplaceCaseInsensitive("[lienholder]", If(String.IsNullOrWhiteSpace(lienHolder), String.Empty, lienHolder))
      formatted = formatted.ReplaceCaseInsensitive("[clerk]", clerk)
      formatted = formatted.ReplaceCaseInsensitive("[rcvdate]", If(receivedDate.HasValue, receivedDate.Value.ToString("d"), String.Empty))
      ' A positive amount is shown as currency in the current culture, for example 1500 becomes
      ' "$1,500.00" under en-US. Zero or negative amounts remove the tag.
      If lienAmount > 0 Then
        formatted = formatted.ReplaceCaseInsensitive("[amount]", lienAmount.ToString("c"))
      Else
        formatted = formatted.ReplaceCaseInsensitive("[amount]", "")
      End If
    End If

    ' A Nothing input skips all replacements and comes back as an empty string.
    Return If(formatted Is Nothing, String.Empty, formatted)
  End Function

  '1/31/2020
  ' [Update Lien Tags]
  ' Created function to terminate and update a batch of liens based on lien IDs
  Public Sub TerminateAndReleaseLiens(ByVal lienTerminationArgs As LienTerminationArguments)
    ' Every release and every log entry share one ambient transaction, so work enlisted in it is
    ' kept all together or not at all.
    Using scope As New TransactionScope()
      ' Each termination gets its own log entry with its TitleId and its own timestamp. All
      ' entries share the batch's user, workstation and termination document.
      For Each termination In lienTerminationArgs.Liens
        '1/16/2020
        ' [Release Liens Modify Event Log Issue]
        ' Corrected a typo that was causing modified event to not be added
        Dim entry As New TitleEventLogArgs With {
          .ActionType = "Modified",
          .Details = "Lien released through release lien prompt",
          .EventDateTime = DateTime.Now,
          .Title = "Modified",
          .TitleId = termination.TitleId,
          .UserId = lienTerminationArgs.UserId,
          .Workstation = lienTerminationArgs.Workstation
        }
        ' The release comes before its log entry, so a failed release throws before any log entry
        ' is written for that lien.
        _titlesDal.Value.TerminateAndReleaseLiens(termination.LienId, lienTerminationArgs.TerminationDocumentId)
        _titlesDal.Value.AddEventLog(entry)
      Next
      ' Reached only if every lien succeeded; if any call throws first, disposing the scope
      ' without Complete rolls the transaction back.
      scope.Complete()
    End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Sub UpdateVINReturnCode(ByVal titleID As Integer, ByVal returnCode As VINTelligenceReturnCodes)
    ' Stores the code that GetVINtelligenceInfo later reads to decide whether to look up a
    ' validation log entry.
    _titlesDal.Value.UpdateVINReturnCode(titleID, returnCode)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Untestable)>
  Public Sub UpdateTitleType(titleId As Integer, type As String)
    _titlesDal.Value.UpdateTitleType(titleId, type)
  End Sub

End Class
