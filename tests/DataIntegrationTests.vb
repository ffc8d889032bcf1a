Imports System.IO
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.DataAccess.Data
Imports BrateNo.Services
Imports Xunit

''' <summary>
''' The data integration wizard (parts 004/006) on a fresh database: a small comma-separated data file
''' written into a temp folder, its columns mapped as the wizard maps them (the field's table and
''' column read from the database), run through DataIntegrationService.
''' </summary>
<Collection("modMain")>
Public Class DataIntegrationTests

    ''' <summary>
    ''' NewRun maps these four columns in order to document number, grantor, grantee and instrument
    ''' name.
    ''' </summary>
    Private Const Header As String = "DOCNO,GRANTOR,GRANTEE,INSTRUMENT"

    ''' <summary>
    ''' Holds what a run's assertions need afterwards: its database, the wizard settings passed to
    ''' the service, and the folder its reports are written to.
    ''' </summary>
    Private Class WizardRun
        Public ConnectionString As String
        Public WizardData As DataIntegrationWizardData
        Public OutputFolder As String
    End Class

    ''' <summary>A fresh database with a DEED and a MORTGAGE instrument, and wizard data for a run of a new data file.</summary>
    Private Shared Function NewRun(step2Choice As DataIntegrationWizardStep2Choice, ParamArray lines() As String) As WizardRun
        ' Each run gets its own database and its own GUID-named folder, so the data files and
        ' reports of different runs never collide.
        Dim run As New WizardRun With {.ConnectionString = TestDatabase.Create()}
        Dim folder = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        run.OutputFolder = Path.Combine(folder, "out")
        Directory.CreateDirectory(run.OutputFolder)
        Dim dataFile = Path.Combine(folder, "documents.csv")
        ' The data file is the header followed by the caller's lines; with no lines it holds only
        ' the header.
        File.WriteAllLines(dataFile, {Header}.Concat(lines))

        Dim deedId As Integer
        Using context As New BrateNoDataContext(run.ConnectionString)
            ' resource_path points at the run folder; the images-only test expects copied images
            ' under folder\Images.
            context.OptionEntities.Add(New OptionEntity With {.OptionKey = "resource_path", .OptionValue = folder})
            Dim deed As New InstrumentEntity With {.Name = "DEED", .Code = "DEED", .Active = True}
            context.InstrumentEntities.Add(deed)
            context.InstrumentEntities.Add(New InstrumentEntity With {.Name = "MORTGAGE", .Code = "MTG", .Active = True})
            context.SaveChanges()
            ' The deed's id is read after the save that assigned it; it becomes the wizard's
            ' default instrument.
            deedId = deed.InstrumentId
        End Using

        run.WizardData = New DataIntegrationWizardData With {.Step1Choice = DataIntegrationWizardStep1Choice.UploadNewDataFile, .Step2Choice = step2Choice}
        With run.WizardData.SharedSettingsPage1
            ' Department 1's name, Recording, is the folder name that images-only runs copy pages
            ' into.
            .DepartmentId = 1
            .DepartmentName = "Recording"
            .DataFile = dataFile
            .DataFileDelimiter = ","
            .DataFileHasHeaders = True
            .OutputFileFolder = run.OutputFolder
            .InstrumentId = deedId
            .InstrumentName = "DEED"
            ' A line without a date column is recorded at this date and time: 2024-03-04 09:30.
            .DefaultRecordDate = New Date(2024, 3, 4)
            .DefaultRecordTime = New Date(2024, 3, 4, 9, 30, 0)
            .Notes = "Converted"
        End With
        ' With this option, a line whose instrument is unknown gets the default DEED and is listed
        ' in the invalid-instruments report.
        run.WizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.UseDefaultAndLog

        ' The wizard maps each column to a field whose table, column, type and length come from the database.
        Dim service As New DataIntegrationService(run.ConnectionString, run.WizardData)
        Dim columns = {DataIntegrationWizardMelriBexFields.DocumentNumber, DataIntegrationWizardMelriBexFields.FullNameGrantor,
                       DataIntegrationWizardMelriBexFields.FullNameGrantee, DataIntegrationWizardMelriBexFields.InstrumentName}
        For index = 0 To columns.Length - 1
            ' Each mapped field carries its header name, its column position and the field
            ' definition the service reads from the database. Column 0, DOCNO, becomes the
            ' document number, for example.
            run.WizardData.MappedFieldSettings.MappedFields.Add(New DataIntegrationWizardMappedField(Header.Split(","c)(index)) With {
                                                                    .FieldIndex = index,
                                                                    .MappedMelriBexField = service.GetMelriBexField(columns(index))})
        Next

        ' The run ends by showing its output folder; the Explorer stand-in is built beside the tests.
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        ' The folder is added to PATH only when PATH does not already contain it, so repeated runs
        ' in one process do not keep lengthening it.
        If Not searchPath.Contains(AppDomain.CurrentDomain.BaseDirectory) Then
            Environment.SetEnvironmentVariable("PATH", AppDomain.CurrentDomain.BaseDirectory & Path.PathSeparator & searchPath)
        End If
        Return run
    End Function

    Private Shared Sub Process(run As WizardRun, Optional isValidating As Boolean = False)
        ' The run's Step2Choice name becomes the report's secondary title; isValidating asks for a
        ' run that writes nothing to the database.
        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessData(
            New DataIntegrationWizardDataArgs With {.BaseTitle = "Data Only", .SecondaryTitle = run.WizardData.Step2Choice.ToString(), .ConnectionText = "BrateNo", .IsValidating = isValidating})
    End Sub

    ''' <summary>
    ''' Reads the one report with a given prefix from the run's output folder.
    ''' </summary>
    Private Shared Function OutputText(run As WizardRun, fileNamePrefix As String) As String
        ' A report is named by its prefix and the run's start time.
        Return File.ReadAllText(Directory.GetFiles(run.OutputFolder, fileNamePrefix & "_*.txt").Single(Function(f) Text.RegularExpressions.Regex.IsMatch(Path.GetFileName(f), "^" & fileNamePrefix & "_\d+\.txt$")))
    End Function

    <Fact>
    Public Sub TheWizardCreatesTheDataFilesDocumentsWithTheirPartiesAndInstruments()
        ' Two new documents; the first names MORTGAGE, so its instrument must come from the file
        ' and not from the DEED default.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.Create,
                         "2024-000101,SMITH JOHN,JONES MARY,MORTGAGE",
                         "2024-000102,BROWN ANN,GREEN TOM,DEED")

        Process(run)

        Using context As New BrateNoDataContext(run.ConnectionString)
            Dim document = context.DocumentEntities.Single(Function(d) d.DocumentNumber = "2024-000101")
            Assert.Equal(1, document.DepartmentId)
            ' The file has no date column, so the default date and time are combined into March 4,
            ' 2024, 09:30.
            Assert.Equal(New Date?(New Date(2024, 3, 4, 9, 30, 0)), document.DateRecorded)
            ' ToList pulls the rows into memory first, so the string concatenation runs in .NET
            ' rather than being translated into SQL. Grantors have type 1 and grantees type 2.
            Assert.Equal({"SMITH JOHN|1", "JONES MARY|2"},
                         context.PartyEntities.Where(Function(p) p.DocumentId = document.DocumentId).OrderBy(Function(p) p.PartyType).ToList().Select(Function(p) p.PartyName & "|" & p.PartyType).ToArray())
            Dim mortgageId = context.InstrumentEntities.Single(Function(i) i.Name = "MORTGAGE").InstrumentId
            Assert.Equal(mortgageId, context.DocumentInstrumentEntities.Single(Function(i) i.DocumentId = document.DocumentId).InstrumentId)
            Assert.Equal(2, context.DocumentEntities.Count())
        End Using
        ' Book and page are empty because the file maps neither.
        Assert.Contains("2024-000101 - Book:  Page:  Instrument: MORTGAGE", OutputText(run, "data_create_docscreated"))
        Assert.Contains("2024-000102", OutputText(run, "data_create_docscreated"))
    End Sub

    <Fact>
    Public Sub AFurtherLineOfADocumentAddsItsPartiesAndARepeatedLineAddsNothing()
        ' Three lines for one document: the second adds a grantor with an empty grantee, and the
        ' third repeats the second exactly.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.Create,
                         "2024-000101,SMITH JOHN,JONES MARY,DEED",
                         "2024-000101,SMITH JANE,,DEED",
                         "2024-000101,SMITH JANE,,DEED")

        Process(run)

        Using context As New BrateNoDataContext(run.ConnectionString)
            Dim document = context.DocumentEntities.Single()
            ' SMITH JANE joins as the second grantor with sort 2; the empty grantee adds no party,
            ' and the repeated line adds nothing.
            Assert.Equal({"JONES MARY|2|1", "SMITH JANE|1|2", "SMITH JOHN|1|1"},
                         context.PartyEntities.Where(Function(p) p.DocumentId = document.DocumentId).OrderBy(Function(p) p.PartyName).ToList().Select(Function(p) p.PartyName & "|" & p.PartyType & "|" & p.SortOrder).ToArray())
        End Using
        ' The repeated line is written verbatim to the duplicated-lines report.
        Assert.Contains("2024-000101,SMITH JANE,,DEED", OutputText(run, "data_create_duplicated_lines"))
    End Sub

    <Fact>
    Public Sub AValidationRunListsTheDocumentsItWouldCreateAndSavesNothing()
        ' A single line that would create one document.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.Create, "2024-000101,SMITH JOHN,JONES MARY,MORTGAGE")

        Process(run, isValidating:=True)

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Validation leaves both tables empty.
            Assert.Empty(context.DocumentEntities.ToList())
            Assert.Empty(context.PartyEntities.ToList())
        End Using
        ' A validating run writes its report under a prefix with "validate" in it, in the same
        ' line format as a real run.
        Assert.Contains("2024-000101 - Book:  Page:  Instrument: MORTGAGE", OutputText(run, "data_create_validate_docscreated"))
    End Sub

    <Fact>
    Public Sub ALineWithMissingFieldsOrAnUnknownInstrumentIsHandledByTheRules()
        ' The first line has only two of the four fields; the second names LIEN, which is not
        ' among the instruments.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.Create,
                         "2024-000101,SMITH JOHN",
                         "2024-000102,BROWN ANN,GREEN TOM,LIEN")

        Process(run)

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' The short line's document is not created; the unknown instrument takes the wizard's default.
            Dim document = context.DocumentEntities.Single()
            ' Only the complete line produced a document.
            Assert.Equal("2024-000102", document.DocumentNumber)
            Dim deedId = context.InstrumentEntities.Single(Function(i) i.Name = "DEED").InstrumentId
            ' The unknown LIEN falls back to the wizard's default DEED.
            Assert.Equal(deedId, context.DocumentInstrumentEntities.Single(Function(i) i.DocumentId = document.DocumentId).InstrumentId)
        End Using
        ' The unknown instrument name is logged, as UseDefaultAndLog asks.
        Assert.Contains("LIEN", OutputText(run, "data_create_invalid_instruments"))
    End Sub

    <Theory>
    <InlineData(DataIntegrationWizardStep2Choice.Create)>
    <InlineData(DataIntegrationWizardStep2Choice.updateDataOnly)>
    <InlineData(DataIntegrationWizardStep2Choice.UpdateDataOnlyIfExists)>
    Public Sub AnExistingDocumentSkipsAShortLineAndABlankLine(step2Choice As DataIntegrationWizardStep2Choice)
        ' The same input under three choices: a full line for a document that already exists, a
        ' short line for it, and a blank line.
        Dim run = NewRun(step2Choice,
                         "2024-000101,BROWN ANN,GREEN TOM,DEED",
                         "2024-000101,SMITH JOHN",
                         "")
        ' The document exists before the run, so every choice treats it as an existing document.
        Using context As New BrateNoDataContext(run.ConnectionString)
            context.DocumentEntities.Add(New DocumentEntity With {.DocumentNumber = "2024-000101", .DepartmentId = 1})
            context.SaveChanges()
        End Using

        Process(run)

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Under each choice only the full line's two parties are added; the short line's SMITH
            ' JOHN and the blank line add none.
            Assert.Equal({"BROWN ANN", "GREEN TOM"}, context.PartyEntities.OrderBy(Function(p) p.PartyName).Select(Function(p) p.PartyName).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AnalyzingImagesListsAFileNameFoundInTwoSourceFolders()
        ' No data lines are needed; only the image folder is analyzed.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.AnalyzeImages)
        run.WizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImportImagesNewDocumentsAndImagesAttachedToExistingDocuments
        ' The format is passed as the enum's description text.
        run.WizardData.SharedSettingsPage1.ImageNameFormat = EnumHelpers.GetEnumDescription(ImageFileNameFormat.DocNumberDotPageNumber)
        Dim imagesFolder = Path.Combine(Path.GetDirectoryName(run.OutputFolder), "images")
        For Each folder In {"box1", "box2"}
            Directory.CreateDirectory(Path.Combine(imagesFolder, folder))
            ' The same file name is written into both box folders, so one name appears twice in
            ' the source.
            File.WriteAllText(Path.Combine(imagesFolder, folder, "2024-000101.1.tif"), "not an image")
        Next
        File.WriteAllText(Path.Combine(imagesFolder, "box1", "2024-000102.2.tif"), "not an image")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).AnalyzeImages(imagesFolder, New DataIntegrationWizardDataArgs With {.BaseTitle = "Images Only", .SecondaryTitle = "Analyze", .ConnectionText = "BrateNo"})

        Dim duplicates = OutputText(run, "images_analyze_duplicate_source_files")
        ' One name is duplicated, the one written in both boxes.
        Assert.Contains("Number of images duplicated in the source location: 1", duplicates)
        Assert.Contains("2024-000101.1.tif: 2 instances", duplicates)
        ' The report lists each location of the duplicated name, including the box2 path.
        Assert.Contains(Path.Combine(imagesFolder, "box2", "2024-000101.1.tif"), duplicates)
        Dim summary = OutputText(run, "images_analyze")
        ' All three .tif files are counted, though one name repeats.
        Assert.Contains("Number of .tif files found in source directory: 3", summary)
        ' All three count as invalid because they hold text, not TIFF data.
        Assert.Contains("Number of invalid .tif files: 3", summary)
    End Sub

    <Fact>
    Public Sub ACityImportAddsTheCitiesNotYetKnown()
        ' The data file is rewritten with a CITY header; Springfield appears twice and Shelbyville
        ' once.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.ImportCityData)
        run.WizardData.Step1Choice = DataIntegrationWizardStep1Choice.CitiesImport
        File.WriteAllLines(run.WizardData.SharedSettingsPage1.DataFile, {"CITY", "Springfield", "Shelbyville", "Springfield"})
        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Stored in upper case, to be matched by the file's mixed-case Shelbyville.
            context.CityEntities.Add(New CityEntity With {.CityName = "SHELBYVILLE"})
            context.SaveChanges()
        End Using
        ' The four document columns mapped by NewRun are dropped, leaving only the city column.
        run.WizardData.MappedFieldSettings.MappedFields.Clear()
        run.WizardData.MappedFieldSettings.MappedFields.Add(New DataIntegrationWizardMappedField("CITY") With {
                                                                .FieldIndex = 0,
                                                                .MappedMelriBexField = New DataIntegrationService(run.ConnectionString, run.WizardData).GetMelriBexField(DataIntegrationWizardMelriBexFields.CityName)})

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessCityImportFile(New DataIntegrationWizardDataArgs With {.BaseTitle = "Cities", .SecondaryTitle = "Import", .ConnectionText = "BrateNo"})

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Names are stored in upper case; Springfield is created once despite its two lines,
            ' and Shelbyville is matched to the existing row regardless of case.
            Assert.Equal({"SHELBYVILLE", "SPRINGFIELD"}, context.CityEntities.OrderBy(Function(c) c.CityName).Select(Function(c) c.CityName).ToArray())
        End Using
        Dim summary = OutputText(run, "city_import_create_summary")
        ' Only SPRINGFIELD is new, so one city is created and one is already known.
        Assert.Contains("Number of cities created: 1", summary)
        Assert.Contains("Number of cities already in system: 1", summary)
    End Sub

    <Fact>
    Public Sub ImagesOnlyCreateNewDocumentsFromPageOneOnAndLeavesExistingDocumentsAlone()
        ' An images-only run that creates documents from the image files alone.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.IMAGES_ONLY_CREATE_NEW)
        run.WizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImagesOnly
        run.WizardData.SharedSettingsPage1.ImageNameFormat = EnumHelpers.GetEnumDescription(ImageFileNameFormat.DocNumberDotPageNumber)
        ' Both the description text and the enum id are set; the processing reads both.
        run.WizardData.SharedSettingsPage1.ImageNameFormatId = ImageFileNameFormat.DocNumberDotPageNumber
        Dim imagesFolder = Path.Combine(Path.GetDirectoryName(run.OutputFolder), "scans")
        run.WizardData.SharedSettingsPage1.ImagesFolder = imagesFolder
        Directory.CreateDirectory(imagesFolder)
        ' Document 300 has pages 1 and 2, document 301 only page 2, and document 200 page 1 but
        ' already exists.
        For Each name In {"300.1.tif", "300.2.tif", "301.2.tif", "200.1.tif"}
            File.WriteAllText(Path.Combine(imagesFolder, name), name)
        Next
        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Document 200 exists beforehand, so its image must not create a second document.
            context.DocumentEntities.Add(New DocumentEntity With {.DocumentNumber = "200", .DepartmentId = 1})
            context.SaveChanges()
        End Using

        ' This entry point takes the base title, secondary title and connection text as plain
        ' strings rather than an args object.
        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessImagesOnlyCreateNew("Images Only", "Create New", "BrateNo")

        Using context As New BrateNoDataContext(run.ConnectionString)
            Dim created = context.DocumentEntities.Single(Function(d) d.DocumentNumber = "300")
            ' Stored names pad the page to four digits: 300.1.tif becomes 300.0001.tif.
            Assert.Equal({"300.0001.tif", "300.0002.tif"}, context.ImageEntities.Where(Function(i) i.DocumentId = created.DocumentId).OrderBy(Function(i) i.PageNumber).Select(Function(i) i.Filename).ToArray())
            ' 301 has no page 1, so no document is made for it.
            Assert.False(context.DocumentEntities.Any(Function(d) d.DocumentNumber = "301"))
            ' The existing 200 is not duplicated.
            Assert.Equal(1, context.DocumentEntities.Count(Function(d) d.DocumentNumber = "200"))
        End Using
        ' The page is copied under the resource folder into Images\Recording\2024\Mar\04, built
        ' from the department name and the wizard's default date of March 4, 2024.
        Assert.True(File.Exists(Path.Combine(Path.GetDirectoryName(run.OutputFolder), "Images", "Recording", "2024", "Mar", "04", "300.0002.tif")))
        Dim summary = OutputText(run, "images_create_summary")
        ' Of three document numbers, one was created, one already existed and one lacked page 1.
        Assert.Contains("Number of documents created: 1", summary)
        Assert.Contains("  Number of documents that already exist: 1", summary)
        Assert.Contains("  Number of documents not created due to missing page 1: 1", summary)
    End Sub

    <Fact>
    Public Sub ImagesOnlyAttachNewPagesToTheirExistingDocuments()
        ' Attaches images only to documents that already exist.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.ImagesOnlyAttachToExistingDocuments)
        run.WizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImportImagesNewDocumentsAndImagesAttachedToExistingDocuments
        run.WizardData.SharedSettingsPage1.ImageNameFormat = EnumHelpers.GetEnumDescription(ImageFileNameFormat.DocNumberDotPageNumber)
        run.WizardData.SharedSettingsPage1.ImageNameFormatId = ImageFileNameFormat.DocNumberDotPageNumber
        Dim imagesFolder = Path.Combine(Path.GetDirectoryName(run.OutputFolder), "scans")
        run.WizardData.SharedSettingsPage1.ImagesFolder = imagesFolder
        Directory.CreateDirectory(imagesFolder)
        ' Document 400 has two pages; 401 has no document.
        For Each name In {"400.1.tif", "400.2.tif", "401.1.tif"}
            File.WriteAllText(Path.Combine(imagesFolder, name), name)
        Next
        Dim documentId As Integer
        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Only 400 exists, so only its pages can be attached.
            Dim document As New DocumentEntity With {.DocumentNumber = "400", .DepartmentId = 1, .DateRecorded = New Date(2024, 3, 4)}
            context.DocumentEntities.Add(document)
            context.SaveChanges()
            documentId = document.DocumentId
        End Using

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessImagesOnlyAttachToExistingDocuments(New DataIntegrationWizardDataArgs With {.BaseTitle = "Images Only", .SecondaryTitle = "Attach", .ConnectionText = "BrateNo"})

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Both pages are attached, numbered 1 and 2.
            Assert.Equal({1, 2}, context.ImageEntities.Where(Function(i) i.DocumentId = documentId).OrderBy(Function(i) i.PageNumber).Select(Function(i) i.PageNumber.Value).ToArray())
            ' Attaching never creates a document for an unknown number.
            Assert.False(context.DocumentEntities.Any(Function(d) d.DocumentNumber = "401"))
        End Using
        Dim summary = OutputText(run, "images_attach_summary")
        ' Only one of the two document numbers was found.
        Assert.Contains("Number of documents found in MelriBex: 1", summary)
        Assert.Contains("Number of images added: 2", summary)
        ' The unattached image is listed by its full source path.
        Assert.Contains(Path.Combine(imagesFolder, "401.1.tif"), OutputText(run, "images_attach_images_not_added"))
    End Sub

    ''' <summary>Wizard data for an import of the file's lines, its columns mapped to the fields in order.</summary>
    Private Shared Function NewImport(step1Choice As DataIntegrationWizardStep1Choice, step2Choice As DataIntegrationWizardStep2Choice, fields As DataIntegrationWizardMelriBexFields(), ParamArray lines() As String) As WizardRun
        ' Starts from a NewRun with no data lines, then overwrites its data file and mapping with
        ' the caller's.
        Dim run = NewRun(step2Choice)
        run.WizardData.Step1Choice = step1Choice
        ' lines(0) is the header row here, since the header is not added separately.
        File.WriteAllLines(run.WizardData.SharedSettingsPage1.DataFile, lines)
        run.WizardData.MappedFieldSettings.MappedFields.Clear()
        For index = 0 To fields.Length - 1
            ' Column names come from the header split on commas, so fields must not outnumber the
            ' header's columns; column index and field are paired by position.
            run.WizardData.MappedFieldSettings.MappedFields.Add(New DataIntegrationWizardMappedField(lines(0).Split(","c)(index)) With {
                                                                    .FieldIndex = index,
                                                                    .MappedMelriBexField = New DataIntegrationService(run.ConnectionString, run.WizardData).GetMelriBexField(fields(index))})
        Next
        Return run
    End Function

    Private Shared Function ImportArgs(run As WizardRun) As DataIntegrationWizardDataArgs
        ' The report titles are the enum names of the run's two choices.
        Return New DataIntegrationWizardDataArgs With {.BaseTitle = run.WizardData.Step1Choice.ToString(), .SecondaryTitle = run.WizardData.Step2Choice.ToString(), .ConnectionText = "BrateNo"}
    End Function

    <Fact>
    Public Sub ACustomerImportAddsTheFilesCustomers()
        Dim run = NewImport(DataIntegrationWizardStep1Choice.CustomerImport, DataIntegrationWizardStep2Choice.ImportCustomers, {DataIntegrationWizardMelriBexFields.CustomerName},
                            "NAME", "Acme Title", "Bob Law")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessCustomerImportFile(ImportArgs(run))

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Customer names are stored in upper case: "Acme Title" becomes ACME TITLE.
            Assert.Equal({"ACME TITLE", "BOB LAW"}, context.CustomerEntities.OrderBy(Function(c) c.Name).Select(Function(c) c.Name).ToArray())
        End Using
        Assert.Contains("Number of customers created: 2", OutputText(run, "customer_import_create_summary"))
    End Sub

    <Fact>
    Public Sub ACustomerAnalysisListsALineMissingAFieldOfTheFirstRow()
        ' Bob Law has a name but no phone, one field fewer than the first row.
        Dim run = NewImport(DataIntegrationWizardStep1Choice.CustomerImport, DataIntegrationWizardStep2Choice.AnalyzeCustomers, {DataIntegrationWizardMelriBexFields.CustomerName, DataIntegrationWizardMelriBexFields.CustomerPhone},
                            "NAME,PHONE", "Acme Title,555-0100", "Bob Law")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessCustomerImportFile(ImportArgs(run))

        ' The short line is listed verbatim, indented four spaces, under the heading for missing
        ' fields.
        Assert.Contains("lines with missing fields (does not match 1st row):" & Environment.NewLine & "    Bob Law", OutputText(run, "customer_import_analyze_lines_with_incorrect_field_count"))
    End Sub

    <Fact>
    Public Sub ATRSImportCreatesARepeatedTownshipAndSectionOnce()
        ' Two rows for township 6, section 12 and one for 7, 36; the first column is expected in
        ' Township and the second in Section.
        Dim run = NewImport(DataIntegrationWizardStep1Choice.TRSImport, DataIntegrationWizardStep2Choice.CreateTownship, {DataIntegrationWizardMelriBexFields.CITYID, DataIntegrationWizardMelriBexFields.SECTION},
                            "TWP,SEC", "6,12", "6,12", "7,36")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessTRSImportFile(ImportArgs(run))

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Ordering by the key shows the repeated pair was stored once, before 7|36.
            Assert.Equal({"6|12", "7|36"}, context.TownshipRangeSectionEntities.OrderBy(Function(t) t.TownshipRangeSectionID).ToList().Select(Function(t) t.Township & "|" & t.Section).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AnInstrumentImportAddsOnlyTheInstrumentsNotYetKnown()
        ' LIEN is new; DEED already exists from NewRun.
        Dim run = NewImport(DataIntegrationWizardStep1Choice.InstrumentImport, DataIntegrationWizardStep2Choice.CreateInstruments, {DataIntegrationWizardMelriBexFields.InstrumentName, DataIntegrationWizardMelriBexFields.InstrumentCode},
                            "NAME,CODE", "LIEN,LN", "DEED,DEED")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessInstrumentImportFile(ImportArgs(run))

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' MORTGAGE is the instrument NewRun adds; the file adds only LIEN.
            Assert.Equal({"DEED", "LIEN", "MORTGAGE"}, context.InstrumentEntities.OrderBy(Function(i) i.Name).Select(Function(i) i.Name).ToArray())
        End Using
        Dim summary = OutputText(run, "instrument_import_create_summary")
        ' One instrument created and one already known, matching LIEN and DEED.
        Assert.Contains("Number of instruments created: 1", summary)
        Assert.Contains("Number of instruments already in system: 1", summary)
    End Sub

    <Fact>
    Public Sub AnInstrumentImportAddsARepeatedInstrumentOnceAndSkipsABlankLine()
        ' The code column comes before the name here, so the mapping follows FieldIndex and not a
        ' fixed column order.
        Dim run = NewImport(DataIntegrationWizardStep1Choice.InstrumentImport, DataIntegrationWizardStep2Choice.CreateInstruments, {DataIntegrationWizardMelriBexFields.InstrumentCode, DataIntegrationWizardMelriBexFields.InstrumentName},
                            "CODE,NAME", "LN,LIEN", "LN,LIEN", "")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessInstrumentImportFile(ImportArgs(run))

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' The repeated line adds LIEN once, and the blank line adds nothing.
            Assert.Equal(1, context.InstrumentEntities.Count(Function(i) i.Name = "LIEN"))
        End Using
    End Sub

    <Fact>
    Public Sub AnInstrumentImportWithNoBookTypeColumnLeavesTheBookTypeUnset()
        ' Only a name and a code are mapped, with no book type column.
        Dim run = NewImport(DataIntegrationWizardStep1Choice.InstrumentImport, DataIntegrationWizardStep2Choice.CreateInstruments, {DataIntegrationWizardMelriBexFields.InstrumentName, DataIntegrationWizardMelriBexFields.InstrumentCode},
                            "NAME,CODE", "LIEN,12")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessInstrumentImportFile(ImportArgs(run))

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' The book type is stored as 0, not null.
            Assert.Equal(New Integer?(0), context.InstrumentEntities.Single(Function(i) i.Name = "LIEN").BookTypeId)
        End Using
    End Sub

    <Fact>
    Public Sub ASubdivisionImportAddsARepeatedSubdivisionOnceAndSkipsABlankLine()
        ' The subdivision's id comes from the file's first column.
        Dim run = NewImport(DataIntegrationWizardStep1Choice.SubdivisionsImport, DataIntegrationWizardStep2Choice.ImportCityData, {DataIntegrationWizardMelriBexFields.Subdivision_Id, DataIntegrationWizardMelriBexFields.Subdivision_Name},
                            "ID,NAME", "7,Oak Park", "7,Oak Park", "")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessSubdivisionImportFile(ImportArgs(run))

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' The file's id 7 is kept, and the name keeps its case.
            Assert.Equal(7, context.SubdivisionEntities.Single(Function(s) s.Name = "Oak Park").SubdivisionId)
        End Using
    End Sub

    <Fact>
    Public Sub AReceiptAnalysisSkipsABlankLine()
        ' One data line and a trailing blank line.
        Dim run = NewImport(DataIntegrationWizardStep1Choice.CreateReceipsFromDocuments, DataIntegrationWizardStep2Choice.AnalyzeReceiptData, {DataIntegrationWizardMelriBexFields.DocumentNumber, DataIntegrationWizardMelriBexFields.ChargeAmount},
                            "DOCNO,CHARGE", "2024-000101,25.00", "")

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessCreateReceiptsFromDocuments(ImportArgs(run))

        ' The blank line is not counted as a record.
        Assert.Contains("Number of records in source file: 1", OutputText(run, "create_receipts_analyze"))
    End Sub

    <Fact>
    Public Sub ReceiptCreationSkipsANegativeChargeForADocumentNotInTheDepartment()
        ' The second line's document is not in the database and its charge is negative.
        Dim run = NewImport(DataIntegrationWizardStep1Choice.CreateReceipsFromDocuments, DataIntegrationWizardStep2Choice.CreateReceiptData, {DataIntegrationWizardMelriBexFields.DocumentNumber, DataIntegrationWizardMelriBexFields.ChargeAmount},
                            "DOCNO,CHARGE", "2024-000101,25.00", "2024-000999,-10.00")
        ' The field tables give the document number no column type and Charge Total no table (the wizard's receipt
        ' mapping is not among the files): the number is read as text, the charge column into the receipt item's total.
        run.WizardData.MappedFieldSettings.MappedFields(0).MappedMelriBexField.DataType = "varchar"
        ' The same column 1 also feeds Charge Total, so each line's charge is mapped to both
        ' fields.
        Dim chargeTotal = New DataIntegrationService(run.ConnectionString, run.WizardData).GetMelriBexField(DataIntegrationWizardMelriBexFields.ChargeTotal)
        chargeTotal.TableName = "ReceiptItems"
        chargeTotal.PropertyFieldName = "ChargeTotal"
        chargeTotal.DataType = "money"
        ' FieldIndex 1 is the CHARGE column, the same column ChargeAmount reads.
        run.WizardData.MappedFieldSettings.MappedFields.Add(New DataIntegrationWizardMappedField("CHARGE") With {.FieldIndex = 1, .MappedMelriBexField = chargeTotal})
        Using context As New BrateNoDataContext(run.ConnectionString)
            ' Only 2024-000101 exists, in department 1.
            context.DocumentEntities.Add(New DocumentEntity With {.DocumentNumber = "2024-000101", .DepartmentId = 1, .DateRecorded = New Date(2024, 3, 4)})
            context.SaveChanges()
        End Using

        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessCreateReceiptsFromDocuments(ImportArgs(run))

        Using context As New BrateNoDataContext(run.ConnectionString)
            ' The receipt number is "CO" followed by the document number; no receipt is made for
            ' 2024-000999.
            Assert.Equal({"CO2024-000101"}, context.ReceiptEntities.Select(Function(r) r.ReceiptNumber).ToArray())
        End Using
        ' The −10.00 line is counted as having no matching document.
        Assert.Contains("Number of receipts with a document that does not exist in MelriBex: 1", OutputText(run, "create_receipts_create_summary"))
    End Sub

    <Fact>
    Public Sub InstrumentSubdivisionAndCustomerImportsListOrSkipALineMissingAMappedColumn()
        ' "PL" has a code but no name, one field fewer than the first row.
        Dim analysis = NewImport(DataIntegrationWizardStep1Choice.InstrumentImport, DataIntegrationWizardStep2Choice.AnalyzeInstrumentImport, {DataIntegrationWizardMelriBexFields.InstrumentCode, DataIntegrationWizardMelriBexFields.InstrumentName},
                                 "CODE,NAME", "LN,LIEN", "PL")
        Call New DataIntegrationService(analysis.ConnectionString, analysis.WizardData).ProcessInstrumentImportFile(ImportArgs(analysis))
        ' The analysis lists the short line verbatim under the missing-fields heading.
        Assert.Contains("lines with missing fields (does not match 1st row):" & Environment.NewLine & "    PL", OutputText(analysis, "instrument_import_analyze_lines_with_incorrect_field_count"))

        ' The same file in create mode, for an instrument import.
        Dim instruments = NewImport(DataIntegrationWizardStep1Choice.InstrumentImport, DataIntegrationWizardStep2Choice.CreateInstruments, {DataIntegrationWizardMelriBexFields.InstrumentCode, DataIntegrationWizardMelriBexFields.InstrumentName},
                                    "CODE,NAME", "LN,LIEN", "PL")
        Call New DataIntegrationService(instruments.ConnectionString, instruments.WizardData).ProcessInstrumentImportFile(ImportArgs(instruments))
        ' A subdivision file whose second line has an id but no name.
        Dim subdivisions = NewImport(DataIntegrationWizardStep1Choice.SubdivisionsImport, DataIntegrationWizardStep2Choice.ImportCityData, {DataIntegrationWizardMelriBexFields.Subdivision_Id, DataIntegrationWizardMelriBexFields.Subdivision_Name},
                                     "ID,NAME", "7,Oak Park", "8")
        Call New DataIntegrationService(subdivisions.ConnectionString, subdivisions.WizardData).ProcessSubdivisionImportFile(ImportArgs(subdivisions))
        ' A customer file whose second line has no phone.
        Dim customers = NewImport(DataIntegrationWizardStep1Choice.CustomerImport, DataIntegrationWizardStep2Choice.ImportCustomers, {DataIntegrationWizardMelriBexFields.CustomerName, DataIntegrationWizardMelriBexFields.CustomerPhone},
                                  "NAME,PHONE", "Acme Title,555-0100", "Bob Law")
        Call New DataIntegrationService(customers.ConnectionString, customers.WizardData).ProcessCustomerImportFile(ImportArgs(customers))

        Using context As New BrateNoDataContext(instruments.ConnectionString)
            ' PL is skipped, so LIEN is the only instrument added beside the two from NewRun.
            Assert.Equal({"DEED", "LIEN", "MORTGAGE"}, context.InstrumentEntities.OrderBy(Function(i) i.Name).Select(Function(i) i.Name).ToArray())
        End Using
        Using context As New BrateNoDataContext(subdivisions.ConnectionString)
            ' The short line's subdivision 8 is not created.
            Assert.Equal({7}, context.SubdivisionEntities.Select(Function(s) s.SubdivisionId).ToArray())
        End Using
        Using context As New BrateNoDataContext(customers.ConnectionString)
            ' Bob Law is skipped for lacking a phone, though a name is present.
            Assert.Equal({"ACME TITLE"}, context.CustomerEntities.Select(Function(c) c.Name).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub DataAndImagesCreateTheDocumentsAndAttachTheirPages()
        ' One document, 500, whose pages come from the images below.
        Dim run = NewRun(DataIntegrationWizardStep2Choice.Create, "500,SMITH JOHN,JONES MARY,DEED")
        run.WizardData.Step1Choice = DataIntegrationWizardStep1Choice.ImportImagesNewDocumentsAndImagesAttachedToExistingDocuments
        run.WizardData.SharedSettingsPage1.ImageNameFormat = EnumHelpers.GetEnumDescription(ImageFileNameFormat.DocNumberDotPageNumber)
        run.WizardData.SharedSettingsPage1.ImageNameFormatId = ImageFileNameFormat.DocNumberDotPageNumber
        Dim imagesFolder = Path.Combine(Path.GetDirectoryName(run.OutputFolder), "scans")
        run.WizardData.SharedSettingsPage1.ImagesFolder = imagesFolder
        Directory.CreateDirectory(imagesFolder)
        For Each page In {1, 2}
            ' Real TIFF images, 40 and 80 pixels wide and 50 high, so the viewer can load them and
            ' the first page's width can be checked below.
            Using image As New System.Drawing.Bitmap(40 * page, 50)
                image.Save(Path.Combine(imagesFolder, "500." & page & ".tif"), System.Drawing.Imaging.ImageFormat.Tiff)
            End Using
        Next

        ' Data and images are processed in one call, creating the document and then attaching its
        ' pages.
        Call New DataIntegrationService(run.ConnectionString, run.WizardData).ProcessDataAndImages(ImportArgs(run))

        Dim documentId As Integer
        Using context As New BrateNoDataContext(run.ConnectionString)
            Dim document = context.DocumentEntities.Single(Function(d) d.DocumentNumber = "500")
            documentId = document.DocumentId
            Assert.Equal(2, context.PartyEntities.Count(Function(p) p.DocumentId = document.DocumentId))
            ' Both pages are attached with padded names, 500.0001.tif and 500.0002.tif.
            Assert.Equal({"500.0001.tif", "500.0002.tif"}, context.ImageEntities.Where(Function(i) i.DocumentId = document.DocumentId).OrderBy(Function(i) i.PageNumber).Select(Function(i) i.Filename).ToArray())
        End Using
        ' The document window shows the pages from the office's resource folder; its page box (60 wide) reads 1 of 2,
        ' and a page number too big for an Integer typed there with Enter is ignored.
        DocumentFormTests.LogInTo(run.ConnectionString)
        Using form As New BrateNo.frmDocument
            ' The document is opened by id before the form is shown.
            form.OpenDoc(documentId)
            form.Show()
            ' Field reads the form's private control by its field name.
            Dim viewer = DocumentFormTests.Field(Of BrateNo.DocImageControl)(form, "ImageControl")
            Dim pageBox = DocumentFormTests.Field(Of System.Windows.Forms.ToolStripTextBox)(viewer, "tstCurrentImage")
            Assert.Equal("1 of 2", pageBox.Text)
            Assert.True(pageBox.TextBox.Width >= 60, "page box " & pageBox.TextBox.Width & " wide")
            ' Eleven digits exceed Integer.MaxValue (2147483647), so the entry cannot be parsed as
            ' a page number.
            pageBox.Text = "99999999999"
            ' Raise calls the protected OnKeyDown with Enter, as a user pressing Enter in the box
            ' would.
            DocumentIndexTests.Raise(pageBox.TextBox, "OnKeyDown", New System.Windows.Forms.KeyEventArgs(System.Windows.Forms.Keys.Enter))
            ' The text goes back to "1 of 2", so the bad entry changed nothing.
            Assert.Equal("1 of 2", pageBox.Text)
            ' The viewer still shows page 1, whose bitmap was 40 pixels wide.
            Assert.Equal(40, DocumentFormTests.Field(Of Atalasoft.Annotate.UI.AnnotateViewer)(viewer, "imgMain").Image.Width)
        End Using
    End Sub

End Class
