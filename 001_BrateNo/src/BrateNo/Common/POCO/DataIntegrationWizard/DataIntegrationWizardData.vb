Namespace BrateNo.Common.POCO.DataIntegrationWizard
    ''' <summary>
    ''' Our personal "settings" for the DIW that eventually gets
    ''' used to display results to the user when the process 
    ''' completes and eventually write to the audit log tables.
    ''' </summary>
    Public Class DataIntegrationWizardData
        Public Property Step1Choice As Enums.DataIntegrationWizardStep1Choice
        Public Property Step2Choice As Enums.DataIntegrationWizardStep2Choice
        ''' <summary>
        ''' These settings objects are created with the wizard data, so they are never Nothing
        ''' unless a caller replaces them.
        ''' </summary>
        Public Property SharedSettingsPage1 As New DataIntegrationWizardSharedSettingsPage1
        Public Property SharedSettingsPage2 As New DataIntegrationWizardSharedSettingsPage2() 'We will be capturing some of the settings that the user used and eventually logging into the audit tables
        Public Property DataIntegrationWizardDataFileSettings As New DataIntegrationWizardDataFileSettings
        Public Property MappedFieldSettings As New MappedFieldSettings
    End Class

    Public Class DataIntegrationWizardSharedSettingsPage1
        Public Property DepartmentId As Integer
        Public Property DatabaseConnectionName As String
        Public Property ImagesFolder As String
        Public Property DataFile As String
        Public Property DepartmentName As String
        Public Property ImageNameFormat As String
        Public Property ImageNameFormatId As Integer
        Public Property InstrumentId As Integer
        Public Property InstrumentName As String
        ''' <summary>
        ''' Nullable, so it can be left unset. DefaultRecordTime always has a value.
        ''' </summary>
        Public Property DefaultRecordDate As Date?
        ''' <summary>
        ''' Now is read when this object is constructed, not when the import runs. An instance kept
        ''' for a long time holds its creation time.
        ''' </summary>
        Public Property DefaultRecordTime As Date = Now 'Set default time to now
        Public Property Notes As String
        Public Property OutputFileFolder As String
        Public Property DataFileHasHeaders As Boolean
        Public Property DataFileDelimiter As String
        Public Property LegalIndexing As Enums.LegalIndexingOptions
        Public Property DefaultDocumentDateOption As DocumentDateDefaultOptions
        ''' <summary>
        ''' Defaults to True, so values are upper-cased unless the user turns this off.
        ''' </summary>
        Public Property AllCaps As Boolean = True
        ''' <summary>
        ''' Defaults to mapping each data row to a TIF file unless the wizard changes it.
        ''' </summary>
        Public Property ImageDataFileMapping As DataIntegrationWizardImageMappingOptions = DataIntegrationWizardImageMappingOptions.MapsToTIFFIle
        Public Property IgnoreDocumentsWithExistingImages As Boolean
    End Class


End Namespace
