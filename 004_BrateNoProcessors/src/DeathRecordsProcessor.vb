' Builds combo box items from every MaritalStatus value. Each item pairs the value's integer with
' the description EnumHelpers.GetEnumDescription returns for it.
Imports BrateNo.Common
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.BusinessRegistrationSearch
Imports BrateNo.Common.POCO.Lookups

Public Class DeathRecordsProcessor

    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.AutoImpl)>
    Public Sub New()
    End Sub

    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.AutoImpl)>
    Public Function GetMaritalStatusTypes() As List(Of StandardComboBoxItem)

        Dim statuses As New List(Of StandardComboBoxItem)

        ' Enum.GetValues returns the values sorted by their underlying numbers, so the list
        ' follows that order.
        For Each status As MaritalStatus In [Enum].GetValues(GetType(MaritalStatus))

            statuses.Add(New StandardComboBoxItem(CInt(status), Core.EnumHelpers.GetEnumDescription(status)))

        Next

        Return statuses

    End Function

End Class
