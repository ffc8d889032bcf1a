' Groups a customer list, the data for editing one customer, group choices for a combo box and
' grid view settings kept as one string.
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.POCO.InitializationInfo
  Public Class CustomerListInitializationInfo

#Region "Properties"

    Public Property Customers As List(Of Customer)
    Public Property EditCustomerInitializationInfo As EditCustomerInitializationInfo
    Public Property GroupSelections As List(Of StandardComboBoxItem)
    Public Property GridViewSettings As String

#End Region

  End Class

End Namespace
