' Holds payment type and revenue account combo box choices as two public list fields.
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class EditReceiptAdjustmentTypeInitializationInfo
    Public PaymentTypes As List(Of StandardComboBoxItem)
    Public RevenueAccounts As List(Of StandardComboBoxItem)
  End Class
End Namespace
