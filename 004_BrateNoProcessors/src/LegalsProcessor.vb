' Manages the legal-description lookup data (cities, subdivisions and township/range/section
' records) by sitting between callers and LegalsDal, with UtilitiesDal used only to write
' event-log entries. Deletes check document usage first and return validation items rather than
' throwing. Saves run a private validator unless told to skip it; any returned item, including a
' warning, blocks the write, so a caller must call again with ignoreValidation set to go ahead.
' Grid and dropdown methods clean up blank text and build zero-padded sort keys, so that numeric
' township, range and section values sort in numeric order even though they are strings.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Resources
Imports BrateNo.DataAccess.DAL
Imports MoreLinq

Public Class LegalsProcessor
    ''' <summary>
    ''' Shared by every public method for reads and writes; built per instance by the constructors,
    ''' so both DAL objects use the same connection string when one is given.
    ''' </summary>
    Private ReadOnly _legalsDal As LegalsDal
    ''' <summary>
    ''' Used only to add event-log rows when a city or subdivision is renamed.
    ''' </summary>
    Private ReadOnly _utilitiesDal As UtilitiesDal

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleTypeProperty)>
    Public Sub New()
        _legalsDal = New LegalsDal()
        _utilitiesDal = New UtilitiesDal()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleTypeProperty)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _legalsDal = New LegalsDal(connectionString)
        _utilitiesDal = New UtilitiesDal(connectionString)
    End Sub

    Public Sub CreateTRSLookupFromData()
        'This funciton uses our TRS Conversion update updated using our map generation and cross checking functionality to
        'populate the data. We go through all records in that table and create a list of unique TRS's based upon the
        'date contained in that table.

        Dim validUniqueTRSRecords = _legalsDal.GetValidUniqueTRSRecords()
        ' Holds one entity per distinct township, range and section number. The direction letters
        ' are not part of the duplicate check below.
        Dim validUniqueTRSList As List(Of TownshipRangeSectionEntity) = New List(Of TownshipRangeSectionEntity)

        'Now, the filtering above will exclude trs's where the section contains a char value.
        'But, they still include trs's where it contains "notsure".  But, it should exclude those.
        For Each trsItem In validUniqueTRSRecords
            Dim trsEntity As TownshipRangeSectionEntity = New TownshipRangeSectionEntity()
            ' Leading zeros are stripped before the numeric test, e.g. "07" becomes "7". A section
            ' of "0" or "00" becomes empty, so IsNumeric fails and the record is skipped.
            trsEntity.Section = trsItem.LegalSection.TrimStart(CType("0", Char)).Trim()

            If IsNumeric(trsEntity.Section) Then
                ' Sections above 36 are dropped on purpose by leaving this branch empty; only 1 to
                ' 36 reach the list.
                If CInt(trsEntity.Section) > 36 Then
                    'This is weird.  But, we'll ignore them.
                Else
                    ' Only digits are kept, so "012N" gives "012". A fraction or letter inside the
                    ' text is dropped along with the direction.
                    For Each [char] In trsItem.LegalTownship
                        If Char.IsDigit([char]) Then
                            trsEntity.Township = $"{trsEntity.Township}{[char]}"
                        End If
                    Next

                    For Each [char] In trsItem.LegalRange
                        If Char.IsDigit([char]) Then
                            trsEntity.Range = $"{trsEntity.Range}{[char]}"
                        End If
                    Next

                    ' Zeros are trimmed after the digit filter, so "012N" ends as "12".
                    trsEntity.Township = trsEntity.Township.TrimStart(CType("0", Char))
                    trsEntity.Range = trsEntity.Range.TrimStart(CType("0", Char))

                    ' The direction is the last character of the trimmed source text, and is taken
                    ' only when it is N or S. Any other ending leaves TownshipDirection unset.
                    If trsItem.LegalTownship.Trim().EndsWith("N") OrElse trsItem.LegalTownship.Trim().EndsWith("S") Then
                        trsEntity.TownshipDirection = CStr(trsItem.LegalTownship.Trim().Chars(trsItem.LegalTownship.Trim().Length - 1))
                    End If

                    If trsItem.LegalRange.Trim().EndsWith("E") OrElse trsItem.LegalRange.Trim().EndsWith("W") Then
                        trsEntity.RangeDirection = CStr(trsItem.LegalRange.Trim().Chars(trsItem.LegalRange.Trim().Length - 1))
                    End If

                    ' Duplicates are matched on township, section and range numbers only, ignoring
                    ' case. For example, 12N and 12S with the same range and section count as one,
                    ' and the first record read wins, direction included.
                    Dim trsEntityExists = validUniqueTRSList.Any(Function(existingEntity) existingEntity.Township.Equals(trsEntity.Township, StringComparison.OrdinalIgnoreCase) AndAlso existingEntity.Section.Equals(trsEntity.Section, StringComparison.OrdinalIgnoreCase) AndAlso existingEntity.Range.Equals(trsEntity.Range, StringComparison.OrdinalIgnoreCase))

                    If Not trsEntityExists Then
                        validUniqueTRSList.Add(trsEntity)
                    End If
                End If
            End If
        Next

        ' The identity is reseeded before the inserts, so the rebuilt rows are numbered from the
        ' seed in the sort order used below.
        _legalsDal.ReseedTRSTable(1)

        ' These are string sorts, not numeric ones, so township "10" comes before "2". The IDs
        ' assigned follow this text order.
        For Each trsEntity In validUniqueTRSList.OrderBy(Function(item) item.Township).ThenBy(Function(item) item.Range).ThenBy(Function(item) item.Section).ToList()
            _legalsDal.AddTRSEntity(trsEntity, False)
        Next
    End Sub

    Public Function DeleteCity(cityEditItem As CityEditItem) As List(Of Common.Core.ValidationItem)
        Dim validationItems As List(Of Common.Core.ValidationItem) = New List(Of Common.Core.ValidationItem)

        ' The usage check runs first, but both checks always run, so the caller can get both error
        ' messages at once.
        Dim cityIsUsed As Boolean = _legalsDal.IsCityUsedOnDocuments(cityEditItem.CityId)

        If cityIsUsed Then
            validationItems.Add(New Common.Core.ValidationItem($"This city is referenced by existing documents and cannot be deleted.", ErrorSeverity.Error, 0))
        End If

        If cityEditItem.Subdivisions.Any Then
            validationItems.Add(New Common.Core.ValidationItem($"This city contains subdivisions.  Please remove them before deleting this city.", ErrorSeverity.Error, 0))
        End If

        ' The city is deleted only when neither check added an item.
        If Not validationItems.Any Then
            _legalsDal.DeleteCity(cityEditItem.CityId)
        End If

        Return validationItems
    End Function

    Public Function DeleteSubdivision(subdivisionID As Integer) As List(Of Common.Core.ValidationItem)
        Dim validationItems As List(Of Common.Core.ValidationItem) = New List(Of Common.Core.ValidationItem)

        Dim subdivisionIsUsed As Boolean = _legalsDal.IsSubdivisionUsedOnDocuments(subdivisionID)

        ' A subdivision in use on any document is never deleted; there is no override parameter.
        If subdivisionIsUsed Then
            validationItems.Add(New Common.Core.ValidationItem($"This subdivision is referenced by existing documents and cannot be deleted.", ErrorSeverity.Error, 0))
        End If

        If Not validationItems.Any Then
            _legalsDal.DeleteSubdivision(subdivisionID)
        End If

        Return validationItems
    End Function

    Public Function DeleteTRS(trsId As Integer, formattedTownship As String, formattedRange As String, formattedSection As String, ignoreValidation As Boolean) As List(Of Common.Core.ValidationItem)
        Dim validationItems As List(Of Common.Core.ValidationItem) = New List(Of Common.Core.ValidationItem)
        ' The usage lookup is by the formatted township, range and section text rather than by
        ' trsId, so the caller must pass the same formatting that legals store.
        Dim trsIsUsed As Boolean = _legalsDal.IsTRSRecordUsedOnAnyLegals(formattedTownship, formattedRange, formattedSection)

        If trsIsUsed Then
            ' Unlike the city and subdivision deletes, usage is only a warning here; the message
            ' states that deleting also removes the TRS from those documents.
            validationItems.Add(New Common.Core.ValidationItem($"This TRS is used on one or more documents. Removing it will remove from documents it is used on.", ErrorSeverity.Warning, 0))

        End If

        ' With ignoreValidation set, the record is deleted even though the warning is still
        ' returned. Without it, any warning blocks the delete.
        If Not validationItems.Any Or ignoreValidation Then
            _legalsDal.DeleteTRS(trsId)
        End If

        Return validationItems
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function DoesSubdivisionAliasExist(aliasText As String, subdivisionId As Integer) As Boolean
        Return _legalsDal.DoesSubdivisionAliasExist(aliasText, subdivisionId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetAllSubdivisioIds() As List(Of Integer)
        Return _legalsDal.GetAllSubdivisioIds()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetCityEntities(includeSubdivisions As Boolean) As List(Of CityEntity)
        Return _legalsDal.GetCityEntities(includeSubdivisions)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetCitiesForDropdown(insertAdditionalItemFirst As Boolean, insertAdditionalItemFirstText As String) As List(Of StandardComboBoxItem)
        ' The list from the DAL is changed in place by the insert below.
        Dim returnList As List(Of StandardComboBoxItem) = _legalsDal.GetCitiesForDropdown()

        If insertAdditionalItemFirst Then
            ' The extra first entry has value 0, which callers can tell apart from a real city id.
            returnList.Insert(0, New StandardComboBoxItem(0, insertAdditionalItemFirstText))
        End If

        Return returnList
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetLegalsByDocumentId(criteria As LegalsCriteria) As List(Of Legal)
        Return _legalsDal.GetLegalsByDocumentId(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetSubdivisionCount() As Integer
        Return _legalsDal.GetSubdivisionCount()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Function GetSubdivisionsForDropdown(cityId As Long?, insertInitialItem As Boolean, initialItemText As String) As List(Of StandardComboBoxItem)
        Dim returnList As List(Of StandardComboBoxItem) = _legalsDal.GetSubdivisionsForDropdown(cityId)

        If insertInitialItem Then
            returnList.Insert(0, New StandardComboBoxItem(0, initialItemText))
        End If

        Return returnList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetSubdivisionGridItems(cityId As Integer?) As List(Of SubdivisionEditItem)
        Dim subdivisionGridItems = _legalsDal.GetSubdivisionGridItems(cityId)

        ' Blank or whitespace text becomes an empty string, but OriginalName keeps the raw value
        ' for the later rename comparison. NotesTruncated reads the already-normalized .Notes, so
        ' TruncateNotes never receives Nothing here.
        Dim formattedGridItems = subdivisionGridItems.Select(Function(item) New SubdivisionEditItem With {.CityId = item.CityId, .Name = If(String.IsNullOrWhiteSpace(item.Name), String.Empty, item.Name), .OriginalName = item.Name, .Code = If(String.IsNullOrWhiteSpace(item.Code), String.Empty, item.Code), .Section = If(String.IsNullOrWhiteSpace(item.Section), String.Empty, item.Section), .Township = If(String.IsNullOrWhiteSpace(item.Township), String.Empty, item.Township), .Range = If(String.IsNullOrWhiteSpace(item.Range), String.Empty, item.Range), .Condo = item.Condo, .Notes = If(String.IsNullOrWhiteSpace(item.Notes), String.Empty, item.Notes), .NotesTruncated = TruncateNotes(.Notes), .SubdivisionID = item.SubdivisionID, .UnitsCount = item.UnitsCount, .AliasCount = item.AliasCount, .JurisdictionCode = item.JurisdictionCode, .JurisdictionId = item.JurisdictionId}).OrderBy(Function(item) item.Name)

        Return formattedGridItems.ToList()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetCityGridItems() As List(Of CityEditItem)
        Dim cityGridItems = _legalsDal.GetCityGridItems()
        ' Subdivisions are loaded by calling GetSubdivisionGridItems once per city, so the number
        ' of DAL queries grows with the number of cities.
        Dim modifiedItems = cityGridItems.Select(Function(city) New CityEditItem With {.Name = city.Name, .OriginalName = city.OriginalName, .CityId = city.CityId, .Subdivisions = GetSubdivisionGridItems(city.CityId)}).OrderBy(Function(item) item.Name)

        Return modifiedItems.ToList()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetSubdivision(subdivisionId As Integer) As SubdivisionEntity
        Return _legalsDal.GetSubdivision(subdivisionId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetSurveyNamesForDropDown() As List(Of String)
        Return _legalsDal.GetSurveyNamesForDropDown()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetDocumentLegals(documentId As Long) As List(Of Legal)
        Return _legalsDal.GetDocumentLegals(documentId)
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function CorrectLegalSorts(startingDocumentId As Long, endingDocumentId As Long) As Integer
        Return _legalsDal.CorrectLegalSorts(startingDocumentId, endingDocumentId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetCityId(cityName As String) As Integer
        ' Val turns the DAL result into a number, and any non-numeric leading text yields 0. The
        ' result is then converted to Integer.
        Return Val(_legalsDal.GetCityId(cityName))
    End Function

    Public Function GetTRSGridItems(criteria As TRSCriteria) As List(Of TRSGridItem)
        Dim trsGridItems = _legalsDal.GetTRSGridItems(criteria)

        ' The sort keys are built from the already trimmed .Township, .Range and .Section of the
        ' new item. For example, Township "2" gets key "0000002", so it sorts before "10"
        ' ("0000010"). A SectionTemplateId of 0 is shown as an empty string.
        Dim modifiedTRSGridItems = trsGridItems.Select(Function(item) New TRSGridItem With {.Township = If(Not String.IsNullOrWhiteSpace(item.Township), item.Township.Trim(), String.Empty), .TownshipFraction = item.TownshipFraction, .TownshipDirection = If(Not String.IsNullOrWhiteSpace(item.TownshipDirection), item.TownshipDirection.Trim(), String.Empty), .Range = If(Not String.IsNullOrWhiteSpace(item.Range), item.Range.Trim(), String.Empty), .RangeFraction = item.RangeFraction, .RangeDirection = If(Not String.IsNullOrWhiteSpace(item.RangeDirection), item.RangeDirection.Trim(), String.Empty), .Section = If(Not String.IsNullOrWhiteSpace(item.Section), item.Section.Trim(), String.Empty), .SectionTemplateId = _ReturnTRSGridSectionTemplateID(CInt(item.SectionTemplateId)), .TRSId = item.TRSId, .TownshipSort = ReturnTRSGridTownshipOrRangeSort(.Township), .RangeSort = ReturnTRSGridTownshipOrRangeSort(.Range), .SectionSort = ReturnTRSGridSectionSort(.Section), .GovernmentLotCount = item.GovernmentLotCount})

        Dim returnList As List(Of TRSGridItem)

        ' Either order sorts on padded keys. The flag only chooses whether the section or the
        ' township leads.
        If criteria.UseSectionTownshipRangeOrder Then
            returnList = modifiedTRSGridItems.OrderBy(Function(item) item.SectionSort).ThenBy(Function(item) item.TownshipSort).ThenBy(Function(item) item.RangeSort).ToList()
        Else
            returnList = modifiedTRSGridItems.OrderBy(Function(item) item.TownshipSort).ThenBy(Function(item) item.RangeSort).ThenBy(Function(item) item.SectionSort).ToList()
        End If

        Return returnList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetTownshipsForDropdown(includeInitialBlankItem As Boolean, rangeFilter As String) As List(Of StandardComboBoxItem)
        Dim townshipItems As List(Of StandardComboBoxItem) = _legalsDal.GetTownshipsForDropdown(rangeFilter)
        ' Items are sorted by their zero-padded Value rather than their display text, then rebuilt
        ' as plain combo items, so numeric order is kept.
        Dim sortedItems = townshipItems.Select(Function(item) New With {.DisplayText = item.DisplayText, .Sort = ReturnTRSGridTownshipOrRangeSort(CStr(item.Value.Value)), .Value = item.Value}).OrderBy(Function(item) item.Sort).Select(Function(item) New StandardComboBoxItem With {.DisplayText = item.DisplayText, .Value = item.Value}).ToList()

        If includeInitialBlankItem Then
            ' The blank entry uses value 1000 and is inserted after sorting, so it always stays
            ' first.
            sortedItems.Insert(0, New StandardComboBoxItem(1000, String.Empty))
        End If

        Return sortedItems
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetRangesForDropdown(includeInitialBlankItem As Boolean, townshipFilter As String) As List(Of StandardComboBoxItem)
        Dim rangeItems As List(Of StandardComboBoxItem) = _legalsDal.GetRangesForDropdown(townshipFilter)
        ' This uses the same padded-value sort as the township dropdown, filtered instead by the
        ' township text.
        Dim sortedItems = rangeItems.Select(Function(item) New With {.DisplayText = item.DisplayText, .Sort = ReturnTRSGridTownshipOrRangeSort(CStr(item.Value.Value)), .Value = item.Value}).OrderBy(Function(item) item.Sort).Select(Function(item) New StandardComboBoxItem With {.DisplayText = item.DisplayText, .Value = item.Value}).ToList()

        If includeInitialBlankItem Then
            sortedItems.Insert(0, New StandardComboBoxItem(1000, String.Empty))
        End If

        Return sortedItems
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Function GetSubdivisionId(subdivisionName As String, Optional ignoreApostraphes As Boolean = False) As Integer?
        Return _legalsDal.GetSubdivisionId(subdivisionName, ignoreApostraphes)
    End Function


    ''' <summary>
    ''' Pads on the left to exactly 7 characters, e.g. "12" gives "0000012" and Nothing or empty
    ''' gives "0000000". Input longer than 7 keeps only its last 7 characters.
    ''' </summary>
    Public Function ReturnTRSGridTownshipOrRangeSort(initialSortString As String) As String
        'Let's add a bunch of zeroes to the front and then strip off everything in front of the correct # of characters
        Dim workString As String = $"0000000{initialSortString}"
        Return workString.Substring(workString.Length - 7)
    End Function

    ''' <summary>
    ''' Pads to 2 characters, e.g. "5" gives "05" and "36" stays "36". Longer input keeps only its
    ''' last 2 characters.
    ''' </summary>
    Public Function ReturnTRSGridSectionSort(initialSortString As String) As String
        'Let's add a bunch of zeroes to the front and then strip off everything in front of the correct # of characters
        Dim workString As String = $"00{initialSortString}"
        Return workString.Substring(workString.Length - 2)
    End Function

    Public Sub SaveTRS(townshipRangeSectionEntity As TownshipRangeSectionEntity)
        ' An ID of 0 marks an unsaved record; any other value, negative included, is sent to the
        ' update.
        If townshipRangeSectionEntity.TownshipRangeSectionID = 0 Then
            _legalsDal.AddTRSEntity(townshipRangeSectionEntity, False)
        Else
            _legalsDal.UpdateTRSEntity(townshipRangeSectionEntity)
        End If
    End Sub

    Public Sub LogCityNameChange(args As CityNameChangedArgs)
        'We'll need to find every document that references this city to which we're changing the name and log that name change
        'against that document.
        Dim documentIds = _legalsDal.GetDocumentIdsUsingCity(args.CityId)

        For Each documentID In documentIds
            Dim eventLogArgs = New EventLogArgs With {.Title = "City Change", .UserId = args.UserId, .Details = $"City name changed from {args.OriginalName} to {args.NewName}.", .ItemType = EventItemTypes.Document, .ItemId = documentID, .Workstation = args.WorkstationName, .EntryDateTime = Now()}
            _utilitiesDal.AddEventLog(eventLogArgs)
        Next
    End Sub

    Public Sub LogSubdivisionNameChange(subdivisionChangeArgs As SubdivisionNameChangeArgs)
        'We'll need to find every document that references this subdivision to which we're changing the name and log that name change
        'against that document.
        Dim documentIds = _legalsDal.GetDocumentIdsUsingSubdivision(subdivisionChangeArgs.SubdivisionID)

        For Each documentID In documentIds
            Dim eventLogArgs = New EventLogArgs With {.Title = "Subdivision Change", .UserId = subdivisionChangeArgs.UserId, .Details = $"Subdivision name changed from {subdivisionChangeArgs.OriginalName} to {subdivisionChangeArgs.NewName}.", .ItemType = EventItemTypes.Document, .ItemId = documentID, .Workstation = subdivisionChangeArgs.WorkstationName, .EntryDateTime = Now()}
            _utilitiesDal.AddEventLog(eventLogArgs)
        Next
    End Sub

    ''' <summary>
    ''' Adds a leading dot to a fraction, e.g. "5" becomes ".5". Blank or Nothing input, and text
    ''' already starting with ".", are returned unchanged and untrimmed.
    ''' </summary>
    Public Function ReturnTRSGridFraction(initialValue As String) As String
        Dim returnString As String = initialValue

        If Not String.IsNullOrWhiteSpace(initialValue) Then
            If Not initialValue.StartsWith(".") Then
                returnString = $".{initialValue.Trim()}"
            End If
        End If

        Return returnString
    End Function

    Public Function SaveCity(cityEditItem As CityEditItem, ignoreValidation As Boolean, userId As Integer, workstation As String) As List(Of Common.Core.ValidationItem)
        Dim validationItems As List(Of Common.Core.ValidationItem)

        ' Skipping validation also skips the required-name and duplicate-name checks, not just the
        ' warnings.
        If ignoreValidation Then
            validationItems = New List(Of Common.Core.ValidationItem)
        Else
            validationItems = _ValidateCity(cityEditItem)
        End If

        If Not validationItems.Any() Then
            ' A positive CityId means an existing city; 0 or less adds a new one.
            If cityEditItem.CityId > 0 Then
                _legalsDal.UpdateCity(cityEditItem)

                ' A rename is logged only on update and only when the name differs ignoring case,
                ' so a change of case alone writes no log. Adding a new city never logs.
                If Not cityEditItem.Name.Equals(cityEditItem.OriginalName, StringComparison.OrdinalIgnoreCase) Then
                    Dim nameChangeArguments = New CityNameChangedArgs() With {.CityId = cityEditItem.CityId, .NewName = cityEditItem.Name, .OriginalName = cityEditItem.OriginalName, .UserId = userId, .WorkstationName = workstation}
                    LogCityNameChange(nameChangeArguments)
                End If
            Else
                _legalsDal.AddCity(cityEditItem, False)
            End If
        End If

        Return validationItems
    End Function

    ''' <summary>
    ''' Works like SaveCity, but a subdivision rename is not logged here.
    ''' </summary>
    Public Function SaveSubdivision(subdivisionEditItem As SubdivisionEditItem, ignoreValidation As Boolean) As List(Of Common.Core.ValidationItem)
        Dim validationItems As List(Of Common.Core.ValidationItem)

        If ignoreValidation Then
            validationItems = New List(Of Common.Core.ValidationItem)
        Else
            validationItems = _ValidateSubdivision(subdivisionEditItem)
        End If

        ' Warnings such as the rename notice also block the save until the call is repeated with
        ' ignoreValidation set.
        If Not validationItems.Any() Then
            If subdivisionEditItem.SubdivisionID > 0 Then
                _legalsDal.UpdateSubdivision(subdivisionEditItem)
            Else
                _legalsDal.AddSubdivision(subdivisionEditItem)
            End If
        End If

        Return validationItems
    End Function

    Public Function TruncateNotes(notes As String) As String
        Dim newReturn As String = notes
        ' IndexOf returns -1 when there is no CRLF and 0 when the text starts with one. Both fail
        ' the first test below and fall through to the length check.
        Dim firstLineBreakPosition = notes.IndexOf($"{vbCrLf}", StringComparison.Ordinal)
        Dim firstLineLength = firstLineBreakPosition

        ' The first line is used when it has 1 to 100 characters, e.g. "Lot 4" + CRLF + "more"
        ' gives "Lot 4...". The ellipsis is added even though the first line is short.
        If firstLineLength > 0 AndAlso Not firstLineLength > 100 Then
            newReturn = $"{notes.Substring(0, firstLineLength)}..."
        ElseIf notes.Length > 100 Then
            newReturn = $"{notes.Substring(0, 97)}..."
        End If

        Return newReturn
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Sub TruncateSubdivisionsTable()
        _legalsDal.TruncateSubdivisionsTable()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Sub UpdateSubdivisionCityAndSubdivisionIds(originalSubdivisionId As Integer, newSubdivisionId As Integer, newCityId As Integer)
        _legalsDal.UpdateSubdivisionCityAndSubdivisionIds(originalSubdivisionId, newSubdivisionId, newCityId)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsOutToOtherObjects)>
    Public Sub UpdateSubdivisionId(existyingId As Integer, newID As Integer)
        _legalsDal.UpdateSubdivisionId(existyingId, newID)
    End Sub

    ''' <summary>
    ''' Both Nothing and 0 become an empty string, so a missing template and template 0 look the
    ''' same in the grid.
    ''' </summary>
    Private Function _ReturnTRSGridSectionTemplateID(sectionTemplateID As Integer?) As String
        Dim returnString = String.Empty

        If sectionTemplateID.HasValue Then
            If sectionTemplateID.Value <> 0 Then
                returnString = sectionTemplateID.Value.ToString()
            End If
        End If

        Return returnString
    End Function

    Private Function _ValidateCity(cityEditItem As CityEditItem) As List(Of Common.Core.ValidationItem)
        Dim validationItems As List(Of Common.Core.ValidationItem) = New List(Of Common.Core.ValidationItem)
        ' The name-use lookup runs even when the name is blank; its result is read only for
        ' non-blank names.
        Dim cityNameIsUsed = _legalsDal.IsCityNameUsed(cityEditItem.CityId, cityEditItem.Name)

        ' Blank names and duplicate names rule each other out, so at most one of these two errors
        ' is added.
        If String.IsNullOrWhiteSpace(cityEditItem.Name) Then
            validationItems.Add(New Common.Core.ValidationItem() With {.Message = "City name is required.", .Severity = ErrorSeverity.Error})
        End If

        If Not String.IsNullOrWhiteSpace(cityEditItem.Name) Then
            If cityNameIsUsed Then
                validationItems.Add(New Common.Core.ValidationItem() With {.Message = "City name already exists.", .Severity = ErrorSeverity.Error})
            End If
        End If

        ' The rename warning applies only to an existing city whose new name is valid and not a
        ' duplicate, and differs from OriginalName ignoring case.
        If cityEditItem.CityId > 0 Then
            If Not String.IsNullOrWhiteSpace(cityEditItem.Name) AndAlso Not cityNameIsUsed Then
                If Not cityEditItem.Name.Equals(cityEditItem.OriginalName, StringComparison.OrdinalIgnoreCase) Then
                    validationItems.Add(New Common.Core.ValidationItem() With {.Message = "Changes to this city name will be reflected on all documents that reference it.", .Severity = ErrorSeverity.Warning})
                End If
            End If
        End If

        Return validationItems
    End Function

    Private Function _ValidateSubdivision(subdivisionEditItem As SubdivisionEditItem) As List(Of Common.Core.ValidationItem)
        Dim validationItems As List(Of Common.Core.ValidationItem) = New List(Of Common.Core.ValidationItem)
        ' Name uniqueness is checked within the given CityId, and the current SubdivisionID is
        ' passed so the record is not matched against itself.
        Dim subdivisionNameIsUsed = _legalsDal.IsSubdivisionNameUsed(subdivisionEditItem.SubdivisionID, subdivisionEditItem.Name, subdivisionEditItem.CityId)
        ' A blank code skips the DAL lookup and is never treated as a duplicate.
        Dim subdivisionCodeIsUsed = If(String.IsNullOrWhiteSpace(subdivisionEditItem.Code), False, _legalsDal.IsSubdivisionCodeUsed(subdivisionEditItem.SubdivisionID, subdivisionEditItem.Code, subdivisionEditItem.CityId))

        If String.IsNullOrWhiteSpace(subdivisionEditItem.Name) Then
            validationItems.Add(New Common.Core.ValidationItem() With {.Message = "Subdivision name is required.", .Severity = ErrorSeverity.Error})
        End If

        If Not String.IsNullOrWhiteSpace(subdivisionEditItem.Name) Then
            If subdivisionNameIsUsed Then
                validationItems.Add(New Common.Core.ValidationItem() With {.Message = "Subdivision name already exists.", .Severity = ErrorSeverity.Error})
            End If
        End If

        ' This follows the same rename-warning rule as _ValidateCity, so the warning alone is
        ' enough to block SaveSubdivision.
        If subdivisionEditItem.SubdivisionID > 0 Then
            If Not String.IsNullOrWhiteSpace(subdivisionEditItem.Name) AndAlso Not subdivisionNameIsUsed Then
                If Not subdivisionEditItem.Name.Equals(subdivisionEditItem.OriginalName, StringComparison.OrdinalIgnoreCase) Then
                    validationItems.Add(New Common.Core.ValidationItem() With {.Message = "Changes to this subdivision name will be reflected on all documents that reference it.", .Severity = ErrorSeverity.Warning})
                End If
            End If
        End If

        ' The duplicate-code error is added last, after any name errors or warning.
        If subdivisionCodeIsUsed Then
            validationItems.Add(New Common.Core.ValidationItem() With {.Message = "Subdivision code already exists.", .Severity = ErrorSeverity.Error})
        End If

        Return validationItems
    End Function
End Class
