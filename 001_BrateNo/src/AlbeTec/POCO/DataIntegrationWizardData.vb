' Collects the first two step choices and three groups of settings for a multi-step data
' integration process in one object.
Imports AlbeTec.Enums

Namespace AlbeTec.POCO
    Public Class DataIntegrationWizardData
        Public Property Step1Choice As DataIntegrationWizardStep1Choice
        Public Property Step2Choice As DataIntegrationWizardStep2Choice
        ''' <summary>
        ''' Each settings object is created with the instance, so callers can set its members
        ''' without checking for Nothing first.
        ''' </summary>
        Public Property SharedSettings As New DataIntegrationWizardSharedSettings
        Public Property DataIntegrationWizardDataFileSettings As New DataIntegrationWizardDataFileSettings
        Public Property MappedFieldSettings As New POCO.DataIntegrationWizard.MappedFieldSettings
    End Class
End Namespace
