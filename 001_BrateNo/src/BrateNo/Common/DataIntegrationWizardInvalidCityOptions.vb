' Choices for handling an invalid city. AddCity and UseDefaultCity follow DoNotAddAndLog, so they
' are 3 and 4.
Namespace BrateNo.Common
    Public Enum DataIntegrationWizardInvalidCityOptions
        AddAndLog = 1
        DoNotAddAndLog = 2
        AddCity
        UseDefaultCity
    End Enum
End Namespace
