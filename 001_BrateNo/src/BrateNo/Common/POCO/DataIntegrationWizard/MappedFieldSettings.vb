' Holds the mapped field list and two flags recording how quarter sections and source sort are
' mapped.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class MappedFieldSettings

    Public Property MappedFields As New List(Of DataIntegrationWizardMappedField)
    Public Property AreQuarterSectionAndSixteenthSectionMappedToLegal As Boolean
    Public Property IsSourceSortMappedToLegalAndPartySort As Boolean

End Class
End Namespace
