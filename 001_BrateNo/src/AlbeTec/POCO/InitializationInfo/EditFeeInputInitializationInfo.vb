' Carries one fee input, a flag marking it as new, and custom field choices for a combo box.
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class EditFeeInputInitializationInfo

#Region "Properties"

    Public Property CustomFields As List(Of StandardComboBoxItem)
    Public Property IsNew As Boolean
    Public Property FeeInput As FeeInput

#End Region

  End Class
End Namespace
