Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.DataIntegrationWizard

' The host's part of the data integration wizard, whose window is in no file: what the wizard's pages
' would collect for a data file with page images (the DOCNO,GRANTOR,GRANTEE,INSTRUMENT columns, the
' images named DocNumber.Page.tif), handed to DataIntegrationService, which makes the documents and
' writes its reports to the output folder.
Module Program

    Sub Main(ByVal args As String())
        ' The program's database as the program names it (modMain.SqlConnectionString).
        Dim connectionString = "Data Source=(local);Initial Catalog=BrateNo;Integrated Security=True"
        Dim department, instrument
        Using context As New BrateNo.DataAccess.Data.BrateNoDataContext(connectionString)
            department = context.DepartmentEntities.OrderBy(Function(d) d.DepartmentId).First()
            instrument = context.InstrumentEntities.OrderBy(Function(i) i.InstrumentId).First()
        End Using

        Dim wizardData As New DataIntegrationWizardData With {.Step1Choice = DataIntegrationWizardStep1Choice.DataAndImages,
                                                              .Step2Choice = DataIntegrationWizardStep2Choice.Create}
        With wizardData.SharedSettingsPage1
            .DataFile = args(0)
            .DataFileDelimiter = ","
            .DataFileHasHeaders = True
            .ImagesFolder = args(1)
            .ImageNameFormat = EnumHelpers.GetEnumDescription(ImageFileNameFormat.DocNumberDotPageNumber)
            .ImageNameFormatId = ImageFileNameFormat.DocNumberDotPageNumber
            .OutputFileFolder = args(2)
            .DepartmentId = department.DepartmentId
            .DepartmentName = department.DepartmentName
            .InstrumentId = instrument.InstrumentId
            .InstrumentName = instrument.Name
            .DefaultRecordDate = Today
            .DefaultRecordTime = Now
        End With
        wizardData.SharedSettingsPage2.InvalidMappedInstrumentOption = DataIntegrationWizardInvalidInstrumentOptions.UseDefaultAndLog

        Dim service As New BrateNo.Services.DataIntegrationService(connectionString, wizardData)
        Dim fields = {DataIntegrationWizardMelriBexFields.DocumentNumber, DataIntegrationWizardMelriBexFields.FullNameGrantor,
                      DataIntegrationWizardMelriBexFields.FullNameGrantee, DataIntegrationWizardMelriBexFields.InstrumentName}
        Dim columns = IO.File.ReadLines(args(0)).First().Split(","c)
        For index = 0 To fields.Length - 1
            wizardData.MappedFieldSettings.MappedFields.Add(New DataIntegrationWizardMappedField(columns(index)) With {
                                                                .FieldIndex = index, .MappedMelriBexField = service.GetMelriBexField(fields(index))})
        Next
        service.ProcessDataAndImages(New BrateNo.Common.Arguments.DataIntegrationWizardDataArgs With {
                                         .BaseTitle = "Data and Images", .SecondaryTitle = "Create", .ConnectionText = "BrateNo"})
    End Sub

End Module
