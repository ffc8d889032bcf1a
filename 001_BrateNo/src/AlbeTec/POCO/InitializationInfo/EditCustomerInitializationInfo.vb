' Carries one customer with its balance, a new-record flag and combo box choices for groups,
' states and sources; the lists start as Nothing until assigned.
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class EditCustomerInitializationInfo

#Region "Properties"

    Public Property Customer As Customer
    Public Property CustomerBalance As Decimal
    Public Property GroupSelections As List(Of StandardComboBoxItem)
    Public Property IsNew As Boolean
    Public Property StateSelections As List(Of StandardComboBoxItem)
    Public Property Sources As List(Of StandardComboBoxItem)

#End Region

  End Class

End Namespace
