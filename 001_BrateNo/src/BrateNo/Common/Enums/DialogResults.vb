Namespace BrateNo.Common.Enums

    ''' <summary>
    ''' None = 0 is the default value, so a step 2 choice that was never made reads as None.
    ''' </summary>
    Public Enum DataIntegrationWizardStep2Choice
        None = 0
        ''' <summary>
        ''' Members from here through RemoveExistingImagesAndReplaceWithNewImages carry explicit
        ''' values 1 to 7, so their numbers stay fixed even if the lines around them move.
        ''' </summary>
        CreateNew = 1
        AttachToExistingDocuments = 2
        UpdateIndexingOnExisting = 3
        UpdateIndexingAndAttachImagesToExistingDocuments = 4
        PermanentlyDelete = 5
        Analysis = 6
        RemoveExistingImagesAndReplaceWithNewImages = 7 'TK-1159
        ''' <summary>
        ''' From here on, members have no initializer, so each one is one more than the member
        ''' before it. AnalyzeIndustryData is 8, CreateReceipts is 9, and so on up to
        ''' AttachToExisting at 86. Inserting, removing or reordering a member in this run renumbers
        ''' every member after it, which changes any stored or compared integer value.
        ''' </summary>
        AnalyzeIndustryData
        CreateReceipts
        AnalyzeOnly
        Import
        Analyze
        Create
        Update
        AnalyzeCustomers
        ImportCustomers
        OnlyAnalyzeFile
        CreateProfiles
        UpdateExistingProfiles
        UpdateOrCreateProfiles
        DeleteProfiles
        IMAGES_ONLY_CREATE_NEW
        IMAGES_AND_DATA_CREATE_NEW
        AnalyzeImages
        CreateDocuments
        AttachImages
        AnalyzeInstrumentImport
        CreateInstruments
        AttachOrReplaceExistingImagesOnly
        AttachOrReplaceExistingImagesOnlyAndIncludeType2
        UpdateExistingMatched
        AddNew
        AnalyzeReceiptData
        CreateReceiptData
        IsDoc
        CreateOrUpdateAndAnalyzeFile
        CreateFile
        EnterDocsFoundCreateDocsNotFound
        EnterDocsFoundIgnoreDocsNotFound
        ReplaceFoundDocsDeleteDocsNotFound
        MergeValuesWithData
        ReplaceValuesWithData
        UpdateDocumentAndData
        ''' <summary>
        ''' Visual Basic identifiers ignore case, so a new member spelled UpdateDataOnly would clash
        ''' with this one. This member's implicit value is 44.
        ''' </summary>
        updateDataOnly
        AnalyzeData
        UpdateDataOnlyIfExists
        OnlyAttachImageToExistingAddUnfound
        DoNotDeleteInsertAllowDuplicates
        DeleteIfFoundElseAddAlways
        DoNotInsertUpdateExistingOnly
        SubdivisionAnalyzeData
        SubdivisionDataImport
        ImagesOnlyAttachToExistingDocumentsRemoveFromSourceDirectory
        AnalyzeAndUpdateSubdivisionMapping
        CreateMissingSubdivision
        lookup_and_analyze
        CreateTownship
        AnalyzeImportFile
        DoNotAddOnly
        AddOnly
        ImportNewRecords
        ImportNewRecordsAnalyzeNoImport
        CreateNewIndexData
        UpdateExistingIndexData
        AnnotateExistingIndexData
        DeleteExistingIndexData
        AnalyzeOrValidateData
        CreateDataFile
        CreateReceiptsOnly
        ImportReceiptsAndData
        AnalyzeImportFileForBadData
        AccessDataRAll_TRS
        ImagesOnlyAttachToExistingDocuments
        AnalyzeCityData
        ImportCityData
        IDoNotHaveADateColumn
        DeleteAnyExistingImagesAndAddImagesAttachedToExistingDocuments
        AttachNewPagesToExistingDocumentsOnly
        AttachImagesToNewDocumentsAndNewPagesAttachedToExistingDocuments
        DataAnalyzeInvalidSubdivisionMappings
        CreateDocumentRelationships
        UpdateDocumentRelationships
        UpdateDocumentRelationshipsAndSubdivisionSetIDs
        UpdateExisting
        DeleteExisting
        ''' <summary>
        ''' This is the last member, with value 86. Adding new members after it is the only
        ''' insertion that leaves every earlier implicit value unchanged.
        ''' </summary>
        AttachToExisting
    End Enum

    ''' <summary>
    ''' Values start at 1, so a default of 0 matches no search type.
    ''' </summary>
    Public Enum SearchCriteriaSearchTypes
        ''' <summary>
        ''' The Description text can be read through System.ComponentModel reflection as a display
        ''' label that differs from the member name. For example, BeginsWith shows as "Starts With".
        ''' </summary>
        <System.ComponentModel.Description("Starts With")> BeginsWith = 1
        <System.ComponentModel.Description("Ends With")> EndsWith = 2
        <System.ComponentModel.Description("Contains")> Contains = 3
        <System.ComponentModel.Description("Equals")> Equals = 4
        <System.ComponentModel.Description("Contains - Any Order")> ContainsAnyOrder = 5
        ''' <summary>
        ''' All six values are explicit and run from 1 to 6 without gaps. A new search type
        ''' therefore needs its own number, such as 7, so it does not collide with an existing one.
        ''' </summary>
        <System.ComponentModel.Description("Contains All From List")> ContainsAllFromList = 6
    End Enum

End Namespace
