' Groups the chosen handling options for invalid mapped instruments, cities and subdivisions, each
' held as its own enum type.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class DataIntegrationWizardSharedSettingsPage2
    Public Property InvalidMappedInstrumentOption As DataIntegrationWizardInvalidInstrumentOptions
    Public Property InvalidMappedCityOption As DataIntegrationWizardInvalidCityOptions
    Public Property InvalidMappedSubdivisionOption As DataIntegrationWizardInvalidSubdivisionOptions
End Class
End Namespace
