' Image-mapping choices numbered 1 and 2; YesNameByImageName follows on and takes the value 3.
Namespace BrateNo.Common
    Public Enum DataIntegrationWizardImageMappingOptions
        MapsToTIFFIle = 1
        MapsToFolder = 2
        YesNameByImageName
    End Enum
End Namespace
