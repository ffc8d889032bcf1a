' Choices for handling an invalid instrument. The four unnumbered members continue after
' SkipDocumentAndLog, so they run from 4 to 7, and SkipInsertDocumentType is 7.
Namespace BrateNo.Common
    Public Enum DataIntegrationWizardInvalidInstrumentOptions
        AddAndLog = 1
        UseDefaultAndLog = 2
        SkipDocumentAndLog = 3
        AddNewInstrumentsAsInvalid
        LeaveBlank
        SkipDataAndCreateInvalidInstrumentsAsUnknown
        SkipInsertDocumentType
    End Enum
End Namespace
