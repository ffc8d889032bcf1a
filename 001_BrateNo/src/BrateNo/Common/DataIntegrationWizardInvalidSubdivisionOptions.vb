' Choices for handling an invalid subdivision. AddSubdivision follows DoNotAddAndLog, so it takes
' the value 3.
Namespace BrateNo.Common
    Public Enum DataIntegrationWizardInvalidSubdivisionOptions
        AddAndLog = 1
        DoNotAddAndLog = 2
        AddSubdivision
    End Enum
End Namespace
