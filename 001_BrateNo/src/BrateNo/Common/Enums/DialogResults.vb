Namespace BrateNo.Common.Enums

    ''' <summary>
    ''' None = 0 is the default value, so a step 2 choice that was never made reads as None.
    ''' </summary>
    Public Enum DataIntegrationWizardStep2Choice
        None = 0
        CreateNew = 1
        AttachToExistingDocuments = 2
        UpdateIndexingOnExisting = 3
        UpdateIndexingAndAttachImagesToExistingDocuments = 4
        PermanentlyDelete = 5
        Analysis = 6
        RemoveExistingImagesAndReplaceWithNewImages = 7 'TK-1159
    End Enum

    ''' <summary>
    ''' Values start at 1, so a default of 0 matches no search type.
    ''' </summary>
    Public Enum SearchCriteriaSearchTypes
        <System.ComponentModel.Description("Starts With")> BeginsWith = 1
        <System.ComponentModel.Description("Ends With")> EndsWith = 2
        <System.ComponentModel.Description("Contains")> Contains = 3
        <System.ComponentModel.Description("Equals")> Equals = 4
        <System.ComponentModel.Description("Contains - Any Order")> ContainsAnyOrder = 5
        <System.ComponentModel.Description("Contains All From List")> ContainsAllFromList = 6
    End Enum

End Namespace
