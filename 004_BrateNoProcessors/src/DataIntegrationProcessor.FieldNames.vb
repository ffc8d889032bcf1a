' These helpers support the data integration wizard: they tally repeated input lines, turn
' legal-description records into legal entities, and translate wizard field choices into target
' column names. Duplicate tracking keeps first sightings in one list and repeat counts in another;
' both lists are passed in and grown across calls. Legal conversion splits a comma-separated lot
' list into one entity per lot and numbers the results from a running counter on the
' DocumentSortOrders it receives. Field-name translation reads the shared _wizardData, so
' Step1Choice must be set before it is called, because several fields map to different names
' depending on that choice.
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard

Partial Public Class DataIntegrationProcessor

#Region "Private Methods"
    ''' <summary>
    ''' Splits each incoming line into first sightings and repeats. The first time a line appears it
    ''' goes into currentLines; every later appearance raises its count in duplicateLines, so a
    ''' count is the number of occurrences minus one. Example: feeding "A", "B", "A", "A" leaves
    ''' currentLines = [A, B] and duplicateLines = [A:2].
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ProcessorRequirement)>
    Private Sub _CheckForDuplicateLine(ByRef currentLines As List(Of String), ByRef duplicateLines As List(Of StringIntegerContainer), line As String)
        ' List.Contains uses default string equality, which is ordinal and case-sensitive, so
        ' "abc" and "ABC" count as different lines. The lookup is linear in the number of distinct
        ' lines seen so far.
        If currentLines.Contains(line) Then
            ' SingleOrDefault would throw if two entries matched, but an entry is only created
            ' when none exists yet, so each line has at most one duplicate record.
            Dim duplication As StringIntegerContainer = duplicateLines.SingleOrDefault(Function(x) x.StringValue.Equals(line))
            If duplication Is Nothing Then
                ' The count starts at 1 because the line reaching this point is its second
                ' occurrence; the first was recorded in currentLines on an earlier call.
                duplicateLines.Add(New StringIntegerContainer() With {
                    .StringValue = line,
                    .IntegerValue = 1
                })
            Else
                duplication.IntegerValue += 1
            End If
        Else
            currentLines.Add(line)
        End If
    End Sub

    ''' <summary>
    ''' Builds LegalEntity rows from one wizard legal record. A non-blank Lot is split on commas and
    ''' yields one entity per piece; a blank Lot yields exactly one entity. The returned list
    ''' therefore always has at least one item. Every entity copies the same block, township,
    ''' section, range, notes, survey, custom, subdivision, city, document and legal values, and
    ''' gets the next sort order from sortOrders.
    ''' </summary>
    Private Function _ConvertLegalToEntity(legalItem As DataIntegrationWizard.Legal, sortOrders As DocumentSortOrders) As List(Of LegalEntity)
        Dim list As New List(Of LegalEntity)

        ' Null, empty or whitespace-only lots fall through to the single-entity branch, which
        ' copies Lot unchanged rather than splitting it.
        If Not String.IsNullOrWhiteSpace(legalItem.Lot) Then
            ' Pieces are not trimmed and empty pieces are kept, so "1, 2" gives lots "1" and " 2",
            ' and "1,,2" gives three entities, one with an empty lot.
            Dim lots As List(Of String) = legalItem.Lot.Split(","c).ToList()
            For Each lot As String In lots
                Dim entity As New LegalEntity
                entity.Block = legalItem.Block
                entity.Lot = lot
                entity.Township = legalItem.Township
                entity.Section = legalItem.Section
                entity.Range = legalItem.Range
                entity.Notes = legalItem.Notes
                ' SortOrder is one past the counter's current value, and the counter is bumped
                ' after each entity. Example: LegalsCount = 3 and Lot = "1,2,5" give SortOrder 4,
                ' 5, 6 and leave LegalsCount at 6.
                entity.SortOrder = sortOrders.LegalsCount + 1
                entity.AbstractNumber = legalItem.AbstractNumber
                entity.SurveyName = legalItem.SurveyName
                entity.Custom1 = legalItem.Custom1
                entity.Custom2 = legalItem.Custom2
                entity.Custom3 = legalItem.Custom3
                entity.SubdivisionId = legalItem.SubdivisionId
                entity.CityId = legalItem.CityId
                entity.DocumentId = legalItem.DocumentId
                entity.Legal = legalItem.Legal
                list.Add(entity)
                ' Advancing the counter here, after the entity is added, keeps the next entity
                ' from repeating this SortOrder.
                sortOrders.LegalsCount += 1
            Next
        Else
            ' Mirrors the loop body for a single entity, so a field added to one branch must be
            ' added to the other too.
            Dim entity As New LegalEntity
            entity.Block = legalItem.Block
            entity.Lot = legalItem.Lot
            entity.Township = legalItem.Township
            entity.Section = legalItem.Section
            entity.Range = legalItem.Range
            entity.Notes = legalItem.Notes
            entity.SortOrder = sortOrders.LegalsCount + 1
            entity.AbstractNumber = legalItem.AbstractNumber
            entity.SurveyName = legalItem.SurveyName
            entity.Custom1 = legalItem.Custom1
            entity.Custom2 = legalItem.Custom2
            entity.Custom3 = legalItem.Custom3
            entity.SubdivisionId = legalItem.SubdivisionId
            entity.CityId = legalItem.CityId
            entity.DocumentId = legalItem.DocumentId
            entity.Legal = legalItem.Legal
            list.Add(entity)
            ' Advancing the counter here keeps numbering continuous with later legal records
            ' converted through sortOrders.
            sortOrders.LegalsCount += 1
        End If

        Return list
    End Function

    ''' <summary>
    ''' Maps a wizard field to the column or property name it is stored under. Many fields simply
    ''' use their enum member name. The rest are renamed, sometimes to a name shared by several
    ''' fields, and some depend on _wizardData.Step1Choice. Any value not matched by a Case returns
    ''' String.Empty, which callers must treat as having no mapping.
    ''' </summary>
    Private Function _GetMelriBexFieldName(field As DataIntegrationWizardMelriBexFields) As String
        Dim fieldName As String = String.Empty

        Select Case field
            Case DataIntegrationWizardMelriBexFields.Title, DataIntegrationWizardMelriBexFields.Remarks, DataIntegrationWizardMelriBexFields.Comments,
                 DataIntegrationWizardMelriBexFields.MuniCode, DataIntegrationWizardMelriBexFields.GeoRecord, DataIntegrationWizardMelriBexFields.SubKeyWords,
                 DataIntegrationWizardMelriBexFields.GeoAuto, DataIntegrationWizardMelriBexFields.PIN, DataIntegrationWizardMelriBexFields.CommitmentNumber,
                 DataIntegrationWizardMelriBexFields.APN, DataIntegrationWizardMelriBexFields.County, DataIntegrationWizardMelriBexFields.Doc1,
                 DataIntegrationWizardMelriBexFields.Doc1Name, DataIntegrationWizardMelriBexFields.Doc2, DataIntegrationWizardMelriBexFields.Doc2Name,
                 DataIntegrationWizardMelriBexFields.Doc3, DataIntegrationWizardMelriBexFields.Doc4, DataIntegrationWizardMelriBexFields.Doc5,
                 DataIntegrationWizardMelriBexFields.Volume, DataIntegrationWizardMelriBexFields.Instrument, DataIntegrationWizardMelriBexFields.Book,
                 DataIntegrationWizardMelriBexFields.Page, DataIntegrationWizardMelriBexFields.FileNo, DataIntegrationWizardMelriBexFields.Doc6,
                 DataIntegrationWizardMelriBexFields.Doc7, DataIntegrationWizardMelriBexFields.Doc8, DataIntegrationWizardMelriBexFields.Doc9,
                 DataIntegrationWizardMelriBexFields.Doc10, DataIntegrationWizardMelriBexFields.Doc11, DataIntegrationWizardMelriBexFields.Doc12,
                 DataIntegrationWizardMelriBexFields.MainKey, DataIntegrationWizardMelriBexFields.SubKey, DataIntegrationWizardMelriBexFields.DisplayField,
                 DataIntegrationWizardMelriBexFields.Unknown1, DataIntegrationWizardMelriBexFields.Unknown2, DataIntegrationWizardMelriBexFields.Unknown3,
                 DataIntegrationWizardMelriBexFields.Unknown4, DataIntegrationWizardMelriBexFields.Unknown5, DataIntegrationWizardMelriBexFields.Unknown6,
                 DataIntegrationWizardMelriBexFields.Unknown7, DataIntegrationWizardMelriBexFields.SqFt, DataIntegrationWizardMelriBexFields.SqFtDescription,
                 DataIntegrationWizardMelriBexFields.Year, DataIntegrationWizardMelriBexFields.DocTitle, DataIntegrationWizardMelriBexFields.Amount1,
                 DataIntegrationWizardMelriBexFields.Unknown8, DataIntegrationWizardMelriBexFields.PropertyAddressState, DataIntegrationWizardMelriBexFields.PropertyAddressZipCode,
                 DataIntegrationWizardMelriBexFields.PropertyCounty, DataIntegrationWizardMelriBexFields.ConsiderationAmount, DataIntegrationWizardMelriBexFields.RealPropertyType,
                 DataIntegrationWizardMelriBexFields.Unknown9, DataIntegrationWizardMelriBexFields.Unknown10, DataIntegrationWizardMelriBexFields.Unknown11,
                 DataIntegrationWizardMelriBexFields.Unknown12, DataIntegrationWizardMelriBexFields.Unknown13, DataIntegrationWizardMelriBexFields.LegalDescription,
                 DataIntegrationWizardMelriBexFields.Area, DataIntegrationWizardMelriBexFields.SubdivisionMapNumber, DataIntegrationWizardMelriBexFields.FinancingStatementDebtorAddress1,
                 DataIntegrationWizardMelriBexFields.FinancingStatementDebtorAddress2, DataIntegrationWizardMelriBexFields.AddSec1, DataIntegrationWizardMelriBexFields.AddSec2,
                 DataIntegrationWizardMelriBexFields.AddSec5, DataIntegrationWizardMelriBexFields.AddSec6, DataIntegrationWizardMelriBexFields.AddSec7,
                 DataIntegrationWizardMelriBexFields.AddSec8, DataIntegrationWizardMelriBexFields.AddSec9, DataIntegrationWizardMelriBexFields.TaxlotSearch,
                 DataIntegrationWizardMelriBexFields.MiscSearch, DataIntegrationWizardMelriBexFields.DRStateCode, DataIntegrationWizardMelriBexFields.LandRecordsCode,
                 DataIntegrationWizardMelriBexFields.BirthCode, DataIntegrationWizardMelriBexFields.DeathCode, DataIntegrationWizardMelriBexFields.MarriageCode,
                 DataIntegrationWizardMelriBexFields.AnnulCode, DataIntegrationWizardMelriBexFields.JudgementsCode, DataIntegrationWizardMelriBexFields.AdoptionCode,
                 DataIntegrationWizardMelriBexFields.LiensCode, DataIntegrationWizardMelriBexFields.MortgagesCode, DataIntegrationWizardMelriBexFields.MiscellaneousCode,
                 DataIntegrationWizardMelriBexFields.DeedsCode, DataIntegrationWizardMelriBexFields.MisdemeanorCode, DataIntegrationWizardMelriBexFields.FelonyCode,
                 DataIntegrationWizardMelriBexFields.FirearmsCode, DataIntegrationWizardMelriBexFields.AssumedNamesCode, DataIntegrationWizardMelriBexFields.LegalCustom1,
                 DataIntegrationWizardMelriBexFields.LegalCustom2, DataIntegrationWizardMelriBexFields.LegalCustom3, DataIntegrationWizardMelriBexFields.Fine,
                 DataIntegrationWizardMelriBexFields.Evidence, DataIntegrationWizardMelriBexFields.GuardianshipCode, DataIntegrationWizardMelriBexFields.InjunctionsCode,
                 DataIntegrationWizardMelriBexFields.LegalPhysicalDesc, DataIntegrationWizardMelriBexFields.DoNotPublish, DataIntegrationWizardMelriBexFields.Label,
                 DataIntegrationWizardMelriBexFields.ReceiptNo, DataIntegrationWizardMelriBexFields.CaseNo, DataIntegrationWizardMelriBexFields.CustName,
                 DataIntegrationWizardMelriBexFields.InvoiceNo, DataIntegrationWizardMelriBexFields.Remark, DataIntegrationWizardMelriBexFields.ReceiptTyp,
                 DataIntegrationWizardMelriBexFields.TaxYear, DataIntegrationWizardMelriBexFields.CheckNum, DataIntegrationWizardMelriBexFields.CashierID,
                 DataIntegrationWizardMelriBexFields.Teller, DataIntegrationWizardMelriBexFields.ImageNo, DataIntegrationWizardMelriBexFields.FilingDate,
                 DataIntegrationWizardMelriBexFields.ExecutionDate, DataIntegrationWizardMelriBexFields.PostDate, DataIntegrationWizardMelriBexFields.MiscDate,
                 DataIntegrationWizardMelriBexFields.SubKeySearch, DataIntegrationWizardMelriBexFields.PartiesChecked, DataIntegrationWizardMelriBexFields.PartyType,
                 DataIntegrationWizardMelriBexFields.FinancingStatementFilingDateTime, DataIntegrationWizardMelriBexFields.PartyCode, DataIntegrationWizardMelriBexFields.PartyCommonID
                ' These members pass through under their own enum name, e.g. PIN returns "PIN" and
                ' Doc1Name returns "Doc1Name". Renaming such an enum member therefore changes the
                ' column name it maps to.
                fieldName = field.ToString()
            Case DataIntegrationWizardMelriBexFields.ReturnName
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.FrontFlipFlat Then
                    fieldName = "ReturnName"
                Else
                    fieldName = field.ToString()
                End If
            ' Township, Range and Section keep their full names only for Simplifile. Every other
            ' Step1Choice uses the short column names "Twp", "Rge" and "Sec".
            Case DataIntegrationWizardMelriBexFields.Township
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.Simplifile Then
                    fieldName = "Township"
                Else
                    fieldName = "Twp"
                End If
            Case DataIntegrationWizardMelriBexFields.Range
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.Simplifile Then
                    fieldName = "Range"
                Else
                    fieldName = "Rge"
                End If
            Case DataIntegrationWizardMelriBexFields.Section
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.Simplifile Then
                    fieldName = "Section"
                Else
                    fieldName = "Sec"
                End If
            ' Both members map to "Notes", the same name as the Notes property filled by
            ' _ConvertLegalToEntity.
            Case DataIntegrationWizardMelriBexFields.Description, DataIntegrationWizardMelriBexFields.LegalDescriptionNote
                fieldName = "Notes"
            Case DataIntegrationWizardMelriBexFields.PropertyAddressCity
                fieldName = "CityName"
            ' All four grantor and grantee variants map to one "PartyName" column. The returned
            ' name does not tell which side a party is on, so that must be kept elsewhere.
            Case DataIntegrationWizardMelriBexFields.Grantee, DataIntegrationWizardMelriBexFields.Grantor,
                DataIntegrationWizardMelriBexFields.FullNameGrantee, DataIntegrationWizardMelriBexFields.FullNameGrantor
                fieldName = "PartyName"
            ' FrontFlipFlat stores these names as "CustomerName"; every other choice uses "Name".
            Case DataIntegrationWizardMelriBexFields.Abbreviation, DataIntegrationWizardMelriBexFields.FinancingStatementDebtorName
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.FrontFlipFlat Then
                    fieldName = "CustomerName"
                Else
                    fieldName = "Name"
                End If
            ' The customer's name is stored on the receipt on the receipt screen and on the customer
            ' record elsewhere, as _GetMelriBexTableNameForField and _GetPropertyFieldName place it.
            Case DataIntegrationWizardMelriBexFields.CustomerName
                ' FrontFlipFlat uses the plain column here, e.g. CustomerName under FrontFlipFlat
                ' returns "Name", unlike Abbreviation under FrontFlipFlat, which returns
                ' "CustomerName".
                fieldName = If(_wizardData.Step1Choice = DataIntegrationWizardStep1Choice.ReceiptScreen, "CustomerName", "Name")
            ' The three instrument fields drop their "Instrument" prefix and map to the generic
            ' names Code, SubCode and Description.
            Case DataIntegrationWizardMelriBexFields.InstrumentCode
                fieldName = "Code"
            Case DataIntegrationWizardMelriBexFields.InstrumentSubCode
                fieldName = "SubCode"
            Case DataIntegrationWizardMelriBexFields.InstrumentCodeDescription
                fieldName = "Description"
            ' The direction fields use the same "Twp" and "Rge" abbreviations as the
            ' non-Simplifile Township and Range names, plus "Dir".
            Case DataIntegrationWizardMelriBexFields.TownshipDirection
                fieldName = "TwpDir"
            Case DataIntegrationWizardMelriBexFields.RangeDirection
                fieldName = "RgeDir"
            ' Debtor and track-sheet address parts map to plain City, State and ZipCode whatever
            ' Step1Choice is. The plain City, State and Zip fields below change their names under
            ' FrontFlipFlat.
            Case DataIntegrationWizardMelriBexFields.FinancingStatementDebtorCity, DataIntegrationWizardMelriBexFields.LaserPrinterTrackSheetCity
                fieldName = "City"
            Case DataIntegrationWizardMelriBexFields.FinancingStatementDebtorState, DataIntegrationWizardMelriBexFields.LaserPrinterTrackSheetState
                fieldName = "State"
            Case DataIntegrationWizardMelriBexFields.FinancingStatementDebtorZipCode, DataIntegrationWizardMelriBexFields.LaserPrinterTrackSheetZipCode
                fieldName = "ZipCode"
            ' Under FrontFlipFlat, address fields take a "Customer" prefix and short forms:
            ' Address1 becomes "CustomerAdd1", and Zip below becomes "CustomerZip". Note that Zip
            ' maps to "Zip" otherwise, while the debtor zip above maps to "ZipCode".
            Case DataIntegrationWizardMelriBexFields.Address1, DataIntegrationWizardMelriBexFields.PropertyAddress1, DataIntegrationWizardMelriBexFields.LaserPrinterTrackSheetAddress1
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.FrontFlipFlat Then
                    fieldName = "CustomerAdd1"
                Else
                    fieldName = "Address1"
                End If
            Case DataIntegrationWizardMelriBexFields.Address2, DataIntegrationWizardMelriBexFields.LaserPrinterTrackSheetAddress2
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.FrontFlipFlat Then
                    fieldName = "CustomerAdd2"
                Else
                    fieldName = "Address2"
                End If
            Case DataIntegrationWizardMelriBexFields.City
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.FrontFlipFlat Then
                    fieldName = "CustomerCity"
                Else
                    fieldName = "City"
                End If
            Case DataIntegrationWizardMelriBexFields.State
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.FrontFlipFlat Then
                    fieldName = "CustomerState"
                Else
                    fieldName = "State"
                End If
            Case DataIntegrationWizardMelriBexFields.Zip
                If _wizardData.Step1Choice = DataIntegrationWizardStep1Choice.FrontFlipFlat Then
                    fieldName = "CustomerZip"
                Else
                    fieldName = "Zip"
                End If
            ' Phone, Fax and Active keep their own names for every Step1Choice, with no customer
            ' prefix under FrontFlipFlat.
            Case DataIntegrationWizardMelriBexFields.Phone
                fieldName = "Phone"
            Case DataIntegrationWizardMelriBexFields.Fax
                fieldName = "Fax"
            Case DataIntegrationWizardMelriBexFields.Active
                fieldName = "Active"
            Case DataIntegrationWizardMelriBexFields.CustomerID
                ' CustomerID is stored in the "DocLabel2" column rather than a column named after
                ' it.
                fieldName = "DocLabel2"
            ' Imported and modified timestamps share one "RecordDateTime" column, so mapping both
            ' in one import targets the same column.
            Case DataIntegrationWizardMelriBexFields.DateImported, DataIntegrationWizardMelriBexFields.DateModified
                fieldName = "RecordDateTime"
            ' Birth location fields are reordered to put the place type first: BirthPlace becomes
            ' "CityBirth" and BirthCounty becomes "CountyBirth".
            Case DataIntegrationWizardMelriBexFields.BirthPlace
                fieldName = "CityBirth"
            Case DataIntegrationWizardMelriBexFields.BirthCounty
                fieldName = "CountyBirth"
            Case DataIntegrationWizardMelriBexFields.Father, DataIntegrationWizardMelriBexFields.FatherName
                fieldName = "Father"
            ' From here on, birth and death fields share column names, e.g. BirthSex and
            ' DeathGender both give "Gender", and DeathDate gives "BirthDate". Renaming one of
            ' these shared names affects both record types.
            Case DataIntegrationWizardMelriBexFields.BirthSex, DataIntegrationWizardMelriBexFields.DeathGender
                fieldName = "Gender"
            Case DataIntegrationWizardMelriBexFields.BirthDate, DataIntegrationWizardMelriBexFields.DeathDate
                fieldName = "BirthDate"
            Case DataIntegrationWizardMelriBexFields.MotherMaidenName, DataIntegrationWizardMelriBexFields.MotherName
                fieldName = "Mother"
            ' Name parts of birth and death records both map to the unprefixed FirstName, LastName
            ' and MiddleName columns.
            Case DataIntegrationWizardMelriBexFields.FirstName, DataIntegrationWizardMelriBexFields.DeathFirstName
                fieldName = "FirstName"
            Case DataIntegrationWizardMelriBexFields.LastName, DataIntegrationWizardMelriBexFields.DeathLastName
                fieldName = "LastName"
            Case DataIntegrationWizardMelriBexFields.MiddleName, DataIntegrationWizardMelriBexFields.DeathMiddleName
                fieldName = "MiddleName"
            ' Death-only fields lose their "Death" prefix, e.g. DeathSSN returns "SSN" and
            ' DeathPlot returns "Plot".
            Case DataIntegrationWizardMelriBexFields.DeathSuffix
                fieldName = "Suffix"
            Case DataIntegrationWizardMelriBexFields.DeathSSN
                fieldName = "SSN"
            Case DataIntegrationWizardMelriBexFields.MaritalStatus
                ' Marital status maps to an ID column, "MaritalStatusID", rather than to a text
                ' field.
                fieldName = "MaritalStatusID"
            Case DataIntegrationWizardMelriBexFields.SurvivingSpouseName
                fieldName = "SurvivingSpouseName"
            ' DeathPlace is reworded to "PlaceOfDeath" instead of just dropping the prefix like
            ' the other death fields.
            Case DataIntegrationWizardMelriBexFields.DeathPlace
                fieldName = "PlaceOfDeath"
            Case DataIntegrationWizardMelriBexFields.DeathInformant
                fieldName = "Informant"
            Case DataIntegrationWizardMelriBexFields.DeathCemetery
                fieldName = "Cemetery"
            Case DataIntegrationWizardMelriBexFields.DeathPlot
                fieldName = "Plot"
            ' SequenceNo maps to the shortened "SeqNumber"; ExemptionNo below keeps its own name.
            Case DataIntegrationWizardMelriBexFields.SequenceNo
                fieldName = "SeqNumber"
            Case DataIntegrationWizardMelriBexFields.ExemptionNo
                fieldName = "ExemptionNo"
        End Select

        ' Still String.Empty when the field matched no Case above.
        Return fieldName
    End Function

#End Region

End Class
